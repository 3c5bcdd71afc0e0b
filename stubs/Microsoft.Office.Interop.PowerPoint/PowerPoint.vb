' Stand-in for Microsoft PowerPoint through Office interop (there is no PowerPoint here): a
' presentation takes the slides, pictures and text boxes the program puts in it, and SaveAs writes
' the file it names with that content as plain text. CreateObject("PowerPoint.Application") finds
' Application by its ProgId.
Imports System.IO
Imports System.Runtime.InteropServices
Imports Microsoft.Office.Core

Namespace Microsoft.Office.Interop.PowerPoint

    Public Enum PpSlideLayout
        ppLayoutBlank = 12
    End Enum

    Public Enum PpSaveAsFileType
        ppSaveAsDefault = 11
    End Enum

    <ProgId("PowerPoint.Application")>
    Public Class Application
        Public ReadOnly Property Presentations As New Presentations

        Public Sub Quit()
        End Sub
    End Class

    Public Class Presentations
        ''' <summary>
        ''' WithWindow is ignored: no window is shown for any value.
        ''' </summary>
        Public Function Add(Optional WithWindow As MsoTriState = MsoTriState.msoTrue) As Presentation
            Return New Presentation
        End Function
    End Class

    ' A new presentation has no slide; the page is 960 x 540 points (16:9).
    Public Class Presentation
        Public ReadOnly Property Slides As New Slides
        Public ReadOnly Property PageSetup As New PageSetup

        ''' <summary>
        ''' FileFormat and EmbedTrueTypeFonts are ignored, so the same text is written whatever
        ''' format is asked for.
        ''' </summary>
        Public Sub SaveAs(FileName As String, Optional FileFormat As PpSaveAsFileType = PpSaveAsFileType.ppSaveAsDefault,
                          Optional EmbedTrueTypeFonts As MsoTriState = MsoTriState.msoTriStateMixed)
            Using w As New StreamWriter(FileName)
                w.WriteLine("Page " & PageSetup.SlideWidth & " x " & PageSetup.SlideHeight & " pt")
                For i = 1 To Slides.Count
                    w.WriteLine("[Slide " & i & "]")
                    For Each s In Slides(i).Shapes.Items
                        s.WriteTo(w)
                    Next
                Next
            End Using
        End Sub

        Public Sub Close()
        End Sub
    End Class

    Public Class PageSetup
        Public Property SlideWidth As Single = 960
        Public Property SlideHeight As Single = 540
    End Class

    Public Class Slides
        Private ReadOnly list As New List(Of Slide)

        Default Public ReadOnly Property Item(Index As Integer) As Slide
            Get
                Return list(Index - 1)
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return list.Count
            End Get
        End Property

        ''' <summary>
        ''' Layout is ignored; the slide gets a new, empty CustomLayout instead of PowerPoint's
        ''' blank layout.
        ''' </summary>
        Public Function Add(Index As Integer, Layout As PpSlideLayout) As Slide
            Dim s As New Slide(Me)
            list.Insert(Index - 1, s)
            Return s
        End Function

        Friend Sub InsertAfter(existing As Slide, copy As Slide)
            list.Insert(list.IndexOf(existing) + 1, copy)
        End Sub

        Friend Sub Move(s As Slide, toPos As Integer)
            list.Remove(s)
            list.Insert(toPos - 1, s)
        End Sub
    End Class

    Public Class CustomLayout
    End Class

    Public Class Slide
        Private ReadOnly owner As Slides
        Public ReadOnly Property Shapes As New Shapes
        Public Property CustomLayout As New CustomLayout

        Friend Sub New(slides As Slides)
            owner = slides
        End Sub

        ' The copy, with copies of this slide's shapes, goes right after this slide.
        Public Function Duplicate() As SlideRange
            Dim copy As New Slide(owner) With {.CustomLayout = CustomLayout}
            For Each s In Shapes.Items
                copy.Shapes.Items.Add(s.Copy())
            Next
            owner.InsertAfter(Me, copy)
            Return New SlideRange(owner, copy)
        End Function
    End Class

    ' The slides a Duplicate made; MoveTo puts them at a 1-based position.
    Public Class SlideRange
        Private ReadOnly owner As Slides
        Private ReadOnly slide As Slide

        Friend Sub New(slides As Slides, s As Slide)
            owner = slides
            slide = s
        End Sub

        Public Sub MoveTo(toPos As Integer)
            owner.Move(slide, toPos)
        End Sub
    End Class

    Public Class Shapes
        Friend ReadOnly Items As New List(Of Shape)

        Default Public ReadOnly Property Item(Index As Integer) As Shape
            Get
                Return Items(Index - 1)
            End Get
        End Property

        ' A width or height of -1 keeps the picture's own size in points (pixels at its resolution).
        Public Function AddPicture(FileName As String, LinkToFile As MsoTriState, SaveWithDocument As MsoTriState,
                                   Left As Single, Top As Single, Optional Width As Single = -1, Optional Height As Single = -1) As Shape
            ' Only the path is kept, and LinkToFile and SaveWithDocument are ignored. PowerPoint
            ' would link or embed the picture as those flags say.
            Dim s As New Shape With {.PictureFile = FileName, .Left = Left, .Top = Top, .Width = Width, .Height = Height}
            Using img = Drawing.Image.FromFile(FileName)
                If Width = -1 Then s.Width = CSng(img.Width * 72 / img.HorizontalResolution)
                If Height = -1 Then s.Height = CSng(img.Height * 72 / img.VerticalResolution)
            End Using
            Items.Add(s)
            Return s
        End Function

        Public Function AddTextbox(Orientation As MsoTextOrientation, Left As Single, Top As Single, Width As Single, Height As Single) As Shape
            Dim s As New Shape With {.Left = Left, .Top = Top, .Width = Width, .Height = Height}
            Items.Add(s)
            Return s
        End Function
    End Class

    Public Class Shape
        Friend PictureFile As String
        Public Property Left As Single
        Public Property Top As Single
        Public Property Width As Single
        Public Property Height As Single
        Public Property LockAspectRatio As MsoTriState
        Public ReadOnly Property TextEffect As New TextEffectFormat
        Public ReadOnly Property TextFrame As New TextFrame

        ''' <summary>
        ''' The copy keeps only the text. Its font size, name and colour start at their defaults,
        ''' unlike a PowerPoint duplicate, and its TextEffect object is shared with the original
        ''' shape.
        ''' </summary>
        Friend Function Copy() As Shape
            Dim s = DirectCast(MemberwiseClone(), Shape)
            s._TextFrame = New TextFrame
            s.TextFrame.TextRange.Text = TextFrame.TextRange.Text
            Return s
        End Function

        Friend Sub WriteTo(w As TextWriter)
            Dim place = " at " & Left & ", " & Top & ", " & Width & " x " & Height & " pt"
            If PictureFile IsNot Nothing Then
                w.WriteLine("picture " & PictureFile & place)
            Else
                Dim f = TextFrame.TextRange.Font
                w.WriteLine("text """ & TextFrame.TextRange.Text & """" & place & ", " & f.Name & " " & f.Size & " pt, colour " & f.Color.RGB)
            End If
        End Sub
    End Class

    Public Class TextEffectFormat
        Public Property Alignment As MsoTextEffectAlignment
    End Class

    Public Class TextFrame
        Public ReadOnly Property TextRange As New TextRange
    End Class

    Public Class TextRange
        Public Property Text As String
        Public ReadOnly Property Font As New Font
    End Class

    Public Class Font
        Public Property Size As Single
        Public Property Name As String
        Public ReadOnly Property Color As New ColorFormat
    End Class

    Public Class ColorFormat
        Public Property RGB As Integer
    End Class

End Namespace

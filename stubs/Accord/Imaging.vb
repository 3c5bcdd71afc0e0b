' Stand-in for Accord.NET imaging (Accord.Imaging): blob counter, blobs, image statistics.
Namespace Accord.Imaging

    ''' <summary>A connected group of foreground pixels found by a BlobCounter.</summary>
    Public Class Blob
        ''' <summary>
        ''' Friend in this stub, so only the library itself can read a blob's number, whereas Accord
        ''' exposes Blob.ID publicly.
        ''' </summary>
        Friend Property ID As Integer
        ''' <summary>Number of pixels of the blob.</summary>
        Public Property Area As Integer
        ''' <summary>
        ''' Friend in this stub, unlike Accord, where Blob.Rectangle is public.
        ''' </summary>
        Friend Property Rectangle As Rectangle
    End Class

    ''' <summary>Labels 8-connected groups of non-black pixels.</summary>
    Public Class BlobCounter
        Public Property FilterBlobs As Boolean
        Public Property MinWidth As Integer = 1
        Public Property MinHeight As Integer = 1
        Public Property MaxWidth As Integer = Integer.MaxValue
        Public Property MaxHeight As Integer = Integer.MaxValue
        ''' <summary>One label per pixel, row by row; 0 is the background, blobs are 1..ObjectsCount.</summary>
        Public Property ObjectLabels As Integer()
        ''' <summary>
        ''' Friend in this stub, while Accord's BlobCounter exposes ObjectsCount publicly.
        ''' </summary>
        Friend ReadOnly Property ObjectsCount As Integer
            Get
                Return _blobs.Count
            End Get
        End Property

        Private _blobs As New List(Of Blob)
        Private _width As Integer

        Public Sub ProcessImage(image As Bitmap)
            Process(ImageIO.Foreground(ImageIO.Read(image)))
        End Sub

        Public Sub ProcessImage(imageData As BitmapData)
            Process(ImageIO.Foreground(ImageIO.Read(imageData)))
        End Sub

        Friend Sub Process(mask As Boolean(,))
            Dim h = mask.GetLength(0), w = mask.GetLength(1)
            _width = w
            Dim labels(w * h - 1) As Integer
            Dim found As New List(Of Blob)
            Dim stack As New Stack(Of Integer)
            For start = 0 To w * h - 1
                If labels(start) <> 0 OrElse Not mask(start \ w, start Mod w) Then Continue For
                Dim id = found.Count + 1
                Dim x0 = Integer.MaxValue, y0 = Integer.MaxValue, x1 = -1, y1 = -1, area = 0
                labels(start) = id
                stack.Push(start)
                While stack.Count > 0
                    Dim p = stack.Pop()
                    Dim y = p \ w, x = p Mod w
                    area += 1
                    If x < x0 Then x0 = x
                    If x > x1 Then x1 = x
                    If y < y0 Then y0 = y
                    If y > y1 Then y1 = y
                    For dy = -1 To 1
                        Dim ny = y + dy
                        If ny < 0 OrElse ny >= h Then Continue For
                        For dx = -1 To 1
                            Dim nx = x + dx
                            If nx < 0 OrElse nx >= w Then Continue For
                            Dim q = ny * w + nx
                            If labels(q) = 0 AndAlso mask(ny, nx) Then
                                labels(q) = id
                                stack.Push(q)
                            End If
                        Next
                    Next
                End While
                found.Add(New Blob With {.ID = id, .Area = area, .Rectangle = New Rectangle(x0, y0, x1 - x0 + 1, y1 - y0 + 1)})
            Next
            If FilterBlobs Then
                ' Blobs outside the size limits are dropped and the others renumbered 1..n.
                Dim newId(found.Count) As Integer
                Dim kept As New List(Of Blob)
                For Each b In found
                    Dim r = b.Rectangle
                    If r.Width >= MinWidth AndAlso r.Height >= MinHeight AndAlso r.Width <= MaxWidth AndAlso r.Height <= MaxHeight Then
                        kept.Add(b)
                        newId(b.ID) = kept.Count
                        b.ID = kept.Count
                    End If
                Next
                For i = 0 To labels.Length - 1
                    labels(i) = newId(labels(i))
                Next
                found = kept
            End If
            _blobs = found
            ObjectLabels = labels
        End Sub

        Public Function GetObjectsInformation() As Blob()
            Return _blobs.ToArray()
        End Function

        ''' <summary>Left and right edge of each row and top and bottom edge of each column of the blob.</summary>
        Public Function GetBlobsEdgePoints(blob As Blob) As List(Of Accord.IntPoint)
            Dim r = blob.Rectangle
            Dim points As New List(Of Accord.IntPoint)
            Dim seen As New HashSet(Of Integer)
            Dim add = Sub(x As Integer, y As Integer)
                          If seen.Add(y * _width + x) Then points.Add(New Accord.IntPoint(x, y))
                      End Sub
            For y = r.Top To r.Bottom - 1
                Dim left = -1, right = -1
                For x = r.Left To r.Right - 1
                    If ObjectLabels(y * _width + x) = blob.ID Then
                        If left < 0 Then left = x
                        right = x
                    End If
                Next
                If left >= 0 Then add(left, y) : add(right, y)
            Next
            For x = r.Left To r.Right - 1
                Dim top = -1, bottom = -1
                For y = r.Top To r.Bottom - 1
                    If ObjectLabels(y * _width + x) = blob.ID Then
                        If top < 0 Then top = y
                        bottom = y
                    End If
                Next
                If top >= 0 Then add(x, top) : add(x, bottom)
            Next
            Return points
        End Function
    End Class

    ''' <summary>Histogram of one channel.</summary>
    Public Class ChannelHistogram
        Public Property Values As Integer()

        Friend Sub New(plane As Byte(,))
            Dim v(255) As Integer
            For Each b In plane
                v(b) += 1
            Next
            Values = v
        End Sub
    End Class

    ''' <summary>Per-channel histograms of an image.</summary>
    Public Class ImageStatistics
        Public ReadOnly Property Gray As ChannelHistogram
        Public ReadOnly Property Red As ChannelHistogram

        Public Sub New(image As Bitmap)
            Dim planes = ImageIO.Read(image)
            If planes.Length = 1 Then
                Gray = New ChannelHistogram(planes(0))
            Else
                Red = New ChannelHistogram(planes(0))
            End If
        End Sub

        Public ReadOnly Property IsGrayscale As Boolean
            Get
                Return Gray IsNot Nothing
            End Get
        End Property
    End Class

End Namespace

Namespace Accord.Imaging.Converters

    ''' <summary>Turns a bitmap into a flat row-by-row array of grey levels scaled to Min..Max.</summary>
    Public Class ImageToArray
        Public Property Min As Double
        Public Property Max As Double

        Public Sub New(Optional min As Double = 0, Optional max As Double = 1)
            Me.Min = min
            Me.Max = max
        End Sub

        Public Sub Convert(input As Bitmap, ByRef output As Single())
            Dim g = ImageIO.GrayPlane(ImageIO.Read(input))
            Dim h = g.GetLength(0), w = g.GetLength(1)
            Dim result(w * h - 1) As Single
            For y = 0 To h - 1
                For x = 0 To w - 1
                    result(y * w + x) = CSng(Min + (Max - Min) * g(y, x) / 255.0)
                Next
            Next
            output = result
        End Sub
    End Class

    ''' <summary>Turns an array of values in Min..Max into an 8bpp grey bitmap of Width x Height.</summary>
    Public Class ArrayToImage
        Public Property Width As Integer
        Public Property Height As Integer
        Public Property Min As Double
        Public Property Max As Double

        Public Sub New(width As Integer, height As Integer, Optional min As Double = 0, Optional max As Double = 1)
            Me.Width = width
            Me.Height = height
            Me.Min = min
            Me.Max = max
        End Sub

        Private Function Level(v As Double) As Byte
            If Max = Min Then Return If(v > Min, CByte(255), CByte(0))
            Return ImageIO.Clip((v - Min) / (Max - Min) * 255)
        End Function

        ''' <summary>Values row by row: pixel (x, y) is input(y * Width + x).</summary>
        Public Sub Convert(input As Single(), ByRef output As Bitmap)
            Dim g(Height - 1, Width - 1) As Byte
            For y = 0 To Height - 1
                For x = 0 To Width - 1
                    Dim i = y * Width + x
                    If i < input.Length Then g(y, x) = Level(input(i))
                Next
            Next
            output = ImageIO.ToBitmap({g})
        End Sub
    End Class

End Namespace

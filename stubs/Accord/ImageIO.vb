' Stand-in for Accord.NET imaging: pixel access shared by the filters, the blob counter and the
' converters. An image is handled as planes of bytes indexed (y, x): one plane for a grey image
' (8bpp indexed), three planes R, G, B for a colour image.
Imports System.Runtime.InteropServices

Namespace Accord.Imaging

    Friend Module ImageIO

        Friend Function IsGrayFormat(format As PixelFormat) As Boolean
            Return format = PixelFormat.Format8bppIndexed
        End Function

        ''' <summary>Reads a bitmap into planes (1 for 8bpp indexed grey, else R, G, B).</summary>
        Friend Function Read(image As Bitmap) As Byte()(,)
            If image Is Nothing Then Throw New ArgumentNullException("image")
            Dim fmt = image.PixelFormat
            If fmt = PixelFormat.Format8bppIndexed OrElse fmt = PixelFormat.Format24bppRgb OrElse fmt = PixelFormat.Format32bppRgb _
                OrElse fmt = PixelFormat.Format32bppArgb OrElse fmt = PixelFormat.Format32bppPArgb Then
                Dim data = image.LockBits(New Rectangle(0, 0, image.Width, image.Height), ImageLockMode.ReadOnly, fmt)
                Try
                    Dim planes = Read(data)
                    ' The library's filters take any 8bpp indexed image as grey levels, whatever
                    ' its palette. Here a palette that is not plain grey is expanded into R, G, B
                    ' planes, so such an image is processed as colour.
                    If fmt = PixelFormat.Format8bppIndexed AndAlso Not IsGrayPalette(image.Palette) Then
                        planes = ExpandPalette(planes(0), image.Palette)
                    End If
                    Return planes
                Finally
                    image.UnlockBits(data)
                End Try
            End If
            ' Other formats are drawn onto a 32bpp copy first.
            Using copy As New Bitmap(image.Width, image.Height, PixelFormat.Format32bppArgb)
                Using g = Graphics.FromImage(copy)
                    g.DrawImage(image, 0, 0, image.Width, image.Height)
                End Using
                Return Read(copy)
            End Using
        End Function

        ''' <summary>Reads locked bitmap data (8bpp is taken as grey levels).</summary>
        Friend Function Read(data As BitmapData) As Byte()(,)
            Dim w = data.Width, h = data.Height
            Dim bpp = BytesPerPixel(data.PixelFormat)
            Dim row(data.Stride - 1) As Byte
            If bpp = 1 Then
                Dim g(h - 1, w - 1) As Byte
                For y = 0 To h - 1
                    Marshal.Copy(data.Scan0 + y * data.Stride, row, 0, data.Stride)
                    For x = 0 To w - 1
                        g(y, x) = row(x)
                    Next
                Next
                Return {g}
            End If
            Dim r(h - 1, w - 1) As Byte, gr(h - 1, w - 1) As Byte, b(h - 1, w - 1) As Byte
            For y = 0 To h - 1
                Marshal.Copy(data.Scan0 + y * data.Stride, row, 0, data.Stride)
                For x = 0 To w - 1
                    Dim p = x * bpp
                    b(y, x) = row(p) : gr(y, x) = row(p + 1) : r(y, x) = row(p + 2)
                Next
            Next
            Return {r, gr, b}
        End Function

        Friend Function BytesPerPixel(format As PixelFormat) As Integer
            Select Case format
                Case PixelFormat.Format8bppIndexed : Return 1
                Case PixelFormat.Format24bppRgb : Return 3
                Case PixelFormat.Format32bppRgb, PixelFormat.Format32bppArgb, PixelFormat.Format32bppPArgb : Return 4
                Case Else
                    Throw New NotSupportedException("Unsupported pixel format: " & format.ToString())
            End Select
        End Function

        Private Function IsGrayPalette(pal As ColorPalette) As Boolean
            For i = 0 To pal.Entries.Length - 1
                Dim c = pal.Entries(i)
                If c.R <> c.G OrElse c.G <> c.B Then Return False
                If pal.Entries.Length = 256 AndAlso c.R <> i Then Return False
            Next
            Return True
        End Function

        Private Function ExpandPalette(index As Byte(,), pal As ColorPalette) As Byte()(,)
            Dim h = index.GetLength(0), w = index.GetLength(1)
            Dim r(h - 1, w - 1) As Byte, g(h - 1, w - 1) As Byte, b(h - 1, w - 1) As Byte
            For y = 0 To h - 1
                For x = 0 To w - 1
                    Dim i = index(y, x)
                    If i < pal.Entries.Length Then
                        Dim c = pal.Entries(i)
                        r(y, x) = c.R : g(y, x) = c.G : b(y, x) = c.B
                    End If
                Next
            Next
            Return {r, g, b}
        End Function

        ''' <summary>Sets a 256-level grey palette on an 8bpp indexed bitmap.</summary>
        Friend Sub SetGrayPalette(image As Bitmap)
            Dim pal = image.Palette
            If pal.Entries.Length < 256 Then Return
            For i = 0 To 255
                pal.Entries(i) = Color.FromArgb(255, i, i, i)
            Next
            image.Palette = pal
        End Sub

        ''' <summary>Makes a new bitmap from planes: 8bpp grey for one plane, else the given colour format.</summary>
        Friend Function ToBitmap(planes As Byte()(,), Optional colorFormat As PixelFormat = PixelFormat.Format24bppRgb) As Bitmap
            Dim h = planes(0).GetLength(0), w = planes(0).GetLength(1)
            Dim fmt = If(planes.Length = 1, PixelFormat.Format8bppIndexed, colorFormat)
            If planes.Length > 1 AndAlso fmt <> PixelFormat.Format32bppArgb AndAlso fmt <> PixelFormat.Format32bppRgb Then
                fmt = PixelFormat.Format24bppRgb
            End If
            Dim bmp As New Bitmap(System.Math.Max(w, 1), System.Math.Max(h, 1), fmt)
            ' libgdiplus leaves a new bitmap at 0 dpi, which SetResolution and printing refuse.
            bmp.SetResolution(96, 96)
            If fmt = PixelFormat.Format8bppIndexed Then SetGrayPalette(bmp)
            Dim data = bmp.LockBits(New Rectangle(0, 0, w, h), ImageLockMode.WriteOnly, fmt)
            Try
                Write(data, planes)
            Finally
                bmp.UnlockBits(data)
            End Try
            Return bmp
        End Function

        ''' <summary>Makes a new bitmap from planes, in the output format a filter gives for this source.</summary>
        Friend Function ToBitmapLike(planes As Byte()(,), source As Bitmap) As Bitmap
            Dim bmp = ToBitmap(planes, source.PixelFormat)
            If source.HorizontalResolution > 0 AndAlso source.VerticalResolution > 0 Then bmp.SetResolution(source.HorizontalResolution, source.VerticalResolution)
            Return bmp
        End Function

        ''' <summary>Writes planes into locked bitmap data (grey planes fill R, G and B alike).</summary>
        Friend Sub Write(data As BitmapData, planes As Byte()(,))
            Dim w = System.Math.Min(data.Width, planes(0).GetLength(1)), h = System.Math.Min(data.Height, planes(0).GetLength(0))
            Dim bpp = BytesPerPixel(data.PixelFormat)
            Dim row(data.Stride - 1) As Byte
            For y = 0 To h - 1
                Marshal.Copy(data.Scan0 + y * data.Stride, row, 0, data.Stride)
                For x = 0 To w - 1
                    If bpp = 1 Then
                        row(x) = If(planes.Length = 1, planes(0)(y, x), Luma(planes(0)(y, x), planes(1)(y, x), planes(2)(y, x)))
                    Else
                        Dim p = x * bpp
                        If planes.Length = 1 Then
                            row(p) = planes(0)(y, x) : row(p + 1) = planes(0)(y, x) : row(p + 2) = planes(0)(y, x)
                        Else
                            row(p) = planes(2)(y, x) : row(p + 1) = planes(1)(y, x) : row(p + 2) = planes(0)(y, x)
                        End If
                        ' Alpha is forced to 255 on every written pixel, so writing back over a
                        ' 32bpp ARGB image drops its transparency. The library's in-place colour
                        ' filters leave the alpha byte untouched.
                        If bpp = 4 Then row(p + 3) = 255
                    End If
                Next
                Marshal.Copy(row, 0, data.Scan0 + y * data.Stride, data.Stride)
            Next
        End Sub

        ''' <summary>Writes planes back into an existing bitmap of the same size.</summary>
        Friend Sub WriteBack(image As Bitmap, planes As Byte()(,))
            Dim fmt = image.PixelFormat
            If fmt = PixelFormat.Format8bppIndexed OrElse fmt = PixelFormat.Format24bppRgb OrElse fmt = PixelFormat.Format32bppRgb _
                OrElse fmt = PixelFormat.Format32bppArgb OrElse fmt = PixelFormat.Format32bppPArgb Then
                If fmt = PixelFormat.Format8bppIndexed Then SetGrayPalette(image)
                Dim data = image.LockBits(New Rectangle(0, 0, image.Width, image.Height), ImageLockMode.WriteOnly, fmt)
                Try
                    Write(data, planes)
                Finally
                    image.UnlockBits(data)
                End Try
            Else
                Using result = ToBitmap(planes)
                    Using g = Graphics.FromImage(image)
                        g.DrawImage(result, 0, 0, image.Width, image.Height)
                    End Using
                End Using
            End If
        End Sub

        Friend Function Luma(r As Byte, g As Byte, b As Byte) As Byte
            Return CByte(System.Math.Min(255, System.Math.Round(0.2125 * r + 0.7154 * g + 0.0721 * b)))
        End Function

        ''' <summary>Grey plane of an image (luminance of a colour one).</summary>
        Friend Function GrayPlane(planes As Byte()(,)) As Byte(,)
            If planes.Length = 1 Then Return planes(0)
            Dim h = planes(0).GetLength(0), w = planes(0).GetLength(1)
            Dim g(h - 1, w - 1) As Byte
            For y = 0 To h - 1
                For x = 0 To w - 1
                    g(y, x) = Luma(planes(0)(y, x), planes(1)(y, x), planes(2)(y, x))
                Next
            Next
            Return g
        End Function

        Friend Function Clip(v As Double) As Byte
            If v <= 0 Then Return 0
            If v >= 255 Then Return 255
            Return CByte(System.Math.Round(v))
        End Function

        Friend Function PerPlane(planes As Byte()(,), f As Func(Of Byte(,), Byte(,))) As Byte()(,)
            Dim output(planes.Length - 1)(,) As Byte
            For c = 0 To planes.Length - 1
                output(c) = f(planes(c))
            Next
            Return output
        End Function

        ''' <summary>Foreground mask: a pixel is set where any plane is above zero.</summary>
        Friend Function Foreground(planes As Byte()(,)) As Boolean(,)
            Dim h = planes(0).GetLength(0), w = planes(0).GetLength(1)
            Dim m(h - 1, w - 1) As Boolean
            For Each p In planes
                For y = 0 To h - 1
                    For x = 0 To w - 1
                        If p(y, x) > 0 Then m(y, x) = True
                    Next
                Next
            Next
            Return m
        End Function

        Friend Function MaskToPlane(m As Boolean(,)) As Byte(,)
            Dim h = m.GetLength(0), w = m.GetLength(1)
            Dim g(h - 1, w - 1) As Byte
            For y = 0 To h - 1
                For x = 0 To w - 1
                    If m(y, x) Then g(y, x) = 255
                Next
            Next
            Return g
        End Function

    End Module

End Namespace

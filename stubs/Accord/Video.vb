' Stand-in for Accord.NET video (Accord.Video, Accord.Video.FFMPEG, Accord.Video.DirectShow).
' VideoFileWriter hands the frames to the ffmpeg program, so a movie is a real video file.
' Cameras are devices: the DirectShow device list finds none and the capture device is a plain
' stand-in that never delivers frames.
Imports System.IO
Imports System.Runtime.InteropServices

Namespace Accord.Video

    ''' <summary>
    ''' This stub passes the frame ByRef as a Bitmap; Accord's NewFrameEventHandler takes a
    ''' NewFrameEventArgs whose Frame property holds the bitmap.
    ''' </summary>
    Public Delegate Sub NewFrameEventHandler(sender As Object, ByRef image As Bitmap)

    Public Interface IVideoSource
        Sub Start()
        Sub SignalToStop()
        Sub WaitForStop()
    End Interface

End Namespace

Namespace Accord.Video.FFMPEG

    Public Enum VideoCodec
        [Default]
        MPEG4
        H264
    End Enum

    ''' <summary>Writes bitmaps as the frames of a video file, through ffmpeg (raw BGR frames on its
    ''' standard input).</summary>
    Public Class VideoFileWriter
        Implements IDisposable

        Private _ffmpeg As Process
        Private _input As Stream
        Private ReadOnly _errors As New System.Text.StringBuilder()
        Private _fileName As String

        Private _width, _height As Integer

        Private ReadOnly Property IsOpen As Boolean
            Get
                Return _ffmpeg IsNot Nothing
            End Get
        End Property

        Public Sub Open(fileName As String, width As Integer, height As Integer, Optional frameRate As Integer = 25, Optional codec As VideoCodec = VideoCodec.Default)
            If IsOpen Then Close()
            If width <= 0 OrElse height <= 0 Then Throw New ArgumentException("The frame size must be positive.")
            If frameRate <= 0 Then Throw New ArgumentException("The frame rate must be positive.", "frameRate")
            If Path.DirectorySeparatorChar = "/"c Then fileName = fileName.Replace("\"c, "/"c)
            Dim folder = Path.GetDirectoryName(Path.GetFullPath(fileName))
            If Not Directory.Exists(folder) Then Throw New IOException("Cannot create " & fileName & ": no folder " & folder)
            _width = width : _height = height
            _fileName = fileName
            Dim encoder = ""
            Select Case codec
                Case VideoCodec.MPEG4 : encoder = "-c:v mpeg4 -q:v 3 "
                Case VideoCodec.H264 : encoder = "-c:v libx264 "
            End Select
            Dim info As New ProcessStartInfo("ffmpeg", String.Format(Globalization.CultureInfo.InvariantCulture,
                "-y -loglevel error -f rawvideo -pix_fmt bgr24 -s {0}x{1} -framerate {2} -i - {3}-pix_fmt yuv420p -an ""{4}""",
                width, height, frameRate, encoder, fileName)) With {
                .UseShellExecute = False, .RedirectStandardInput = True, .RedirectStandardError = True, .CreateNoWindow = True}
            _errors.Clear()
            _ffmpeg = New Process With {.StartInfo = info}
            AddHandler _ffmpeg.ErrorDataReceived, Sub(s, e)
                                                      If e.Data IsNot Nothing Then SyncLock _errors : _errors.AppendLine(e.Data) : End SyncLock
                                                  End Sub
            _ffmpeg.Start()
            _ffmpeg.BeginErrorReadLine()
            _input = _ffmpeg.StandardInput.BaseStream
        End Sub

        ''' <summary>Adds a frame; a frame of another size is scaled to the video size.</summary>
        Public Sub WriteVideoFrame(frame As Bitmap)
            If Not IsOpen Then Throw New IOException("The video file is not open.")
            ' Frames of any size are accepted and stretched to the size given to Open, whereas
            ' Accord's writer throws when a frame's size differs from the video size.
            Using canvas As New Bitmap(_width, _height, PixelFormat.Format24bppRgb)
                Using g = Graphics.FromImage(canvas)
                    g.DrawImage(frame, 0, 0, _width, _height)
                End Using
                Dim data = canvas.LockBits(New Rectangle(0, 0, _width, _height), ImageLockMode.ReadOnly, PixelFormat.Format24bppRgb)
                Try
                    Dim buffer(_width * 3 * _height - 1) As Byte
                    For y = 0 To _height - 1
                        Marshal.Copy(data.Scan0 + y * data.Stride, buffer, y * _width * 3, _width * 3)
                    Next
                    _input.Write(buffer, 0, buffer.Length)
                Finally
                    canvas.UnlockBits(data)
                End Try
            End Using
        End Sub

        ''' <summary>Ends the file and waits for ffmpeg to finish it.</summary>
        Public Sub Close()
            If Not IsOpen Then Return
            Dim p = _ffmpeg
            _ffmpeg = Nothing
            Try
                _input.Close()
            Catch ex As IOException
            End Try
            p.WaitForExit()
            Dim code = p.ExitCode
            p.Dispose()
            If code <> 0 Then Throw New IOException("ffmpeg could not write " & _fileName & ": " & _errors.ToString().Trim())
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Close()
        End Sub
    End Class

End Namespace

Namespace Accord.Video.DirectShow

    Public NotInheritable Class FilterCategory
        Private Sub New()
        End Sub
        Public Shared ReadOnly VideoInputDevice As New Guid("860BB310-5D01-11D0-BD3B-00A0C911CE86")
    End Class

    Public Class FilterInfo
        Public ReadOnly Property Name As String
        Public ReadOnly Property MonikerString As String

        Public Sub New(monikerString As String)
            Me.MonikerString = monikerString
            ' The name is simply the moniker string, while Accord's FilterInfo looks up the
            ' device's friendly name.
            Name = monikerString
        End Sub
    End Class

    ''' <summary>Devices of a category; DirectShow is not available here, so the list is empty.</summary>
    Public Class FilterInfoCollection
        Inherits List(Of FilterInfo)

        ''' <summary>
        ''' The category is ignored and the list always stays empty; Accord fills it with the
        ''' installed devices of that category.
        ''' </summary>
        Public Sub New(category As Guid)
        End Sub
    End Class

    Public Enum CameraControlProperty
        Pan
        Tilt
        Roll
        Zoom
        Exposure
        Iris
        Focus
    End Enum

    <Flags>
    Public Enum CameraControlFlags
        None = 0
        Auto = 1
        Manual = 2
    End Enum

    Public Class VideoCapabilities
        Public ReadOnly Property FrameSize As Size
        Public ReadOnly Property AverageFrameRate As Integer

        Public Sub New(frameSize As Size, averageFrameRate As Integer)
            Me.FrameSize = frameSize
            Me.AverageFrameRate = averageFrameRate
        End Sub

        Public Overrides Function ToString() As String
            Return FrameSize.Width & " x " & FrameSize.Height & ", " & AverageFrameRate & " fps"
        End Function
    End Class

    ''' <summary>Plain stand-in for a DirectShow camera: it has no capabilities, takes no settings
    ''' and delivers no frames.</summary>
    Public Class VideoCaptureDevice
        Implements Accord.Video.IVideoSource

        Public Property VideoResolution As VideoCapabilities
        Public Property SnapshotResolution As VideoCapabilities
        Public Property ProvideSnapshots As Boolean
        Public Property DesiredFrameSize As Size
        Public ReadOnly Property VideoCapabilities As VideoCapabilities() = New VideoCapabilities() {}
        Public ReadOnly Property SnapshotCapabilities As VideoCapabilities() = New VideoCapabilities() {}

        Public Sub New(deviceMoniker As String)
        End Sub

        ''' <summary>
        ''' Start does nothing, so no frame ever arrives; Accord's device starts capturing and
        ''' raises NewFrame for each frame.
        ''' </summary>
        Public Sub Start() Implements Accord.Video.IVideoSource.Start
        End Sub

        Public Sub SignalToStop() Implements Accord.Video.IVideoSource.SignalToStop
        End Sub

        Public Sub WaitForStop() Implements Accord.Video.IVideoSource.WaitForStop
        End Sub

        Public Sub DisplayPropertyPage(parentWindow As IntPtr)
        End Sub

        ''' <summary>
        ''' Always returns False and leaves every ByRef output as the caller passed it; Accord
        ''' queries the camera and fills them.
        ''' </summary>
        Public Function GetCameraPropertyRange(prop As CameraControlProperty, ByRef minValue As Integer, ByRef maxValue As Integer,
                                               ByRef stepSize As Integer, ByRef defaultValue As Integer, ByRef flags As CameraControlFlags) As Boolean
            Return False
        End Function

        Public Function SetCameraProperty(prop As CameraControlProperty, value As Integer, flags As CameraControlFlags) As Boolean
            Return False
        End Function
    End Class

End Namespace

Namespace Accord.Controls

    ''' <summary>Plain control that shows the frames of a video source and passes each to NewFrame.</summary>
    Public Class VideoSourcePlayer
        Inherits System.Windows.Forms.Control

        Private _source As Accord.Video.IVideoSource
        ''' <summary>
        ''' Nothing in this stub assigns _frame, so the control shows no picture,
        ''' GetCurrentVideoFrame gives Nothing and NewFrame is never raised; Accord's player takes
        ''' each frame from its source's NewFrame event.
        ''' </summary>
        Private _frame As Bitmap

        Public Property BorderColor As Color = Color.Black
        Public Event NewFrame As Accord.Video.NewFrameEventHandler

        Public Property VideoSource As Accord.Video.IVideoSource
            Get
                Return _source
            End Get
            Set(value As Accord.Video.IVideoSource)
                If _source IsNot Nothing Then _source.SignalToStop()
                _source = value
            End Set
        End Property

        Public Sub Start()
            If _source IsNot Nothing Then _source.Start()
        End Sub

        Public Sub SignalToStop()
            If _source IsNot Nothing Then _source.SignalToStop()
        End Sub

        Public Sub WaitForStop()
            If _source IsNot Nothing Then _source.WaitForStop()
        End Sub

        ''' <summary>Copy of the last frame shown, or Nothing before the first one.</summary>
        Public Function GetCurrentVideoFrame() As Bitmap
            Return If(_frame Is Nothing, Nothing, CType(_frame.Clone(), Bitmap))
        End Function

        Protected Overrides Sub OnPaint(e As System.Windows.Forms.PaintEventArgs)
            MyBase.OnPaint(e)
            If _frame IsNot Nothing Then e.Graphics.DrawImage(_frame, ClientRectangle)
            Using pen As New Pen(BorderColor)
                e.Graphics.DrawRectangle(pen, 0, 0, Width - 1, Height - 1)
            End Using
        End Sub
    End Class

    ''' <summary>Plain control drawing the bars of a histogram.</summary>
    Public Class Histogram
        Inherits System.Windows.Forms.Control

        Private _values As Integer()
        Public Property Color As Color = Color.Black

        Public Property Values As Integer()
            Get
                Return _values
            End Get
            Set(value As Integer())
                _values = value
                Invalidate()
            End Set
        End Property

        Protected Overrides Sub OnPaint(e As System.Windows.Forms.PaintEventArgs)
            MyBase.OnPaint(e)
            If _values Is Nothing OrElse _values.Length = 0 Then Return
            Dim top = System.Math.Max(1, _values.Max())
            Using pen As New Pen(Color)
                For i = 0 To _values.Length - 1
                    Dim x = CInt(i * (Width - 1) / System.Math.Max(1, _values.Length - 1))
                    e.Graphics.DrawLine(pen, x, Height - 1, x, CInt(Height - 1 - _values(i) / top * (Height - 1)))
                Next
            End Using
        End Sub
    End Class

End Namespace

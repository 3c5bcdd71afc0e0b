' Stand-in for the Lumenera LuCam camera SDK (.NET wrapper Lumenera.USB): no camera is connected.
' LucamNumCameras finds none, and every call on a camera fails with the "camera not found" code
' that LucamGetLastError then returns, so the callers show their own messages.
Namespace Lumenera.USB

    Public NotInheritable Class dll

        ' The error code for a camera that cannot be found (the program's LUCAM_Msg_Erreur(18)).
        Private Const LucamNoSuchIndex As Integer = 18

        Private Shared lastError As Integer

        ''' <summary>
        ''' Every camera call below returns False through this, ignoring the handle and all other
        ''' arguments, where the SDK would act on an attached camera; any ByRef output, such as a
        ''' format, frame rate, property value or frame buffer, is left as the caller passed it.
        ''' </summary>
        Friend Shared Function NoCamera() As Boolean
            lastError = LucamNoSuchIndex
            Return False
        End Function

        Public Enum LucamPixelFormat
            PF_8 = 0
            PIXELFORMAT8 = 0
            Pixel_Default = 0
            PF_16 = 1
            PIXELFORMAT16 = 1
        End Enum

        Public Enum LucamShutterType
            GlobalShutter = 0
            LucamShutter_Global = 0
            RollingShutter = 1
        End Enum

        Public Enum LucamStreamMode
            STOP_STREAMING = 0
            START_STREAMING = 1
            START_DISPLAY = 2
        End Enum

        Public Enum LucamPropertyFlag
            None = 0
        End Enum

        Public Enum LucamProperty
            Brightness
            Contrast
            Hue
            Saturation
            Sharpness
            Gamma
            Pan
            Tilt
            Roll
            Zoom
            Exposure
            Iris
            Focus
            Gain
            LUCAM_PROP_EXPOSURE = Exposure
            LUCAM_PROP_GAIN = Gain
            LUCAM_PROP_GAMMA = Gamma
        End Enum

        Public Structure LucamFrameFormat
            Public X As Integer
            Public Y As Integer
            Public Width As Integer
            Public Height As Integer
            Public PixelFormat As LucamPixelFormat
            Public SubSampleX As Integer
            Public SubSampleY As Integer
            Public BinningX As Integer
            Public BinningY As Integer
        End Structure

        Public Structure LucamSnapshot
            Public Exposure As Single
            Public Gain As Single
            Public GainRed As Single
            Public GainBlue As Single
            Public GainGrn1 As Single
            Public GainGrn2 As Single
            Public StrobeFlags As Integer
            Public StrobeDelay As Single
            Public ExposureDelay As Single
            Public ShutterType As LucamShutterType
            Public BufferLastFrame As Boolean
            Public ulReserved2 As Integer
            Public flReserved1 As Single
            Public flReserved2 As Single
            Public Timeout As Single
            Public Format As LucamFrameFormat
        End Structure

        Public Structure LucamVersion
            Public FirmwareVersion As Integer
            Public DriverVersion As Integer
            Public SerialNumber As Integer
            Public CameraId As Integer
        End Structure

        ''' <summary>
        ''' Always 0 here, unlike the SDK, which counts the cameras attached, so a caller that
        ''' checks the count first finds nothing to open.
        ''' </summary>
        Public Shared Function LucamNumCameras() As Integer
            lastError = 0
            Return 0
        End Function

        ' Fills nothing: the number of cameras found is returned.
        Public Shared Function LucamEnumCameras(versions As LucamVersion(), ByRef count As Integer) As Integer
            lastError = 0
            Return 0
        End Function

        Public Shared Function LucamGetLastError() As Integer
            Return lastError
        End Function

        ''' <summary>
        ''' Never opens anything: the handle is IntPtr.Zero whatever the index, whereas the SDK
        ''' returns a usable handle for an attached camera.
        ''' </summary>
        Public Shared Function LucamCameraOpen(index As Integer) As IntPtr
            NoCamera()
            Return IntPtr.Zero
        End Function

        Public Shared Function LucamCameraClose(hCamera As IntPtr) As Boolean
            Return NoCamera()
        End Function

        Public Shared Function LucamGetCameraId(hCamera As IntPtr, ByRef id As Integer) As Boolean
            Return NoCamera()
        End Function

        Public Shared Function LucamGetTruePixelDepth(hCamera As IntPtr, ByRef depth As Integer) As Boolean
            Return NoCamera()
        End Function

        Public Shared Function LucamGetFormat(hCamera As IntPtr, ByRef format As LucamFrameFormat, ByRef frameRate As Single) As Boolean
            Return NoCamera()
        End Function

        Public Shared Function LucamSetFormat(hCamera As IntPtr, ByRef format As LucamFrameFormat, frameRate As Single) As Boolean
            Return NoCamera()
        End Function

        Public Shared Function LucamGetProperty(hCamera As IntPtr, prop As LucamProperty, ByRef value As Single, ByRef flags As LucamPropertyFlag) As Boolean
            Return NoCamera()
        End Function

        Public Shared Function LucamSetTriggerMode(hCamera As IntPtr, useHwTrigger As Boolean) As Boolean
            Return NoCamera()
        End Function

        Public Shared Function LucamStreamVideoControl(hCamera As IntPtr, mode As LucamStreamMode, hWnd As IntPtr) As Boolean
            Return NoCamera()
        End Function

        Public Shared Function LucamDisplayPropertyPage(hCamera As IntPtr, parentWindow As IntPtr) As Boolean
            Return NoCamera()
        End Function

        Public Shared Function LucamDisplayVideoFormatPage(hCamera As IntPtr, parentWindow As IntPtr) As Boolean
            Return NoCamera()
        End Function

        Public Shared Function LucamCreateDisplayWindow(hCamera As IntPtr, title As String, style As Integer, x As Integer, y As Integer,
                                                        width As Integer, height As Integer, parentWindow As IntPtr, childId As Integer) As Boolean
            Return NoCamera()
        End Function

        Public Shared Function LucamDestroyDisplayWindow(hCamera As IntPtr) As Boolean
            Return NoCamera()
        End Function

        Public Shared Function LucamEnableFastFrames(hCamera As IntPtr, ByRef settings As LucamSnapshot) As Boolean
            Return NoCamera()
        End Function

        Public Shared Function LucamDisableFastFrames(hCamera As IntPtr) As Boolean
            Return NoCamera()
        End Function

        Public Shared Function LucamTakeFastFrame(hCamera As IntPtr, data As Byte()) As Boolean
            Return NoCamera()
        End Function

        Public Shared Function LucamTakeFastFrame(hCamera As IntPtr, ByRef firstByte As Byte) As Boolean
            Return NoCamera()
        End Function

        Public Shared Function LucamTakeSnapshot(hCamera As IntPtr, ByRef settings As LucamSnapshot, ByRef firstByte As Byte) As Boolean
            Return NoCamera()
        End Function

        Public Shared Function LucamTakeVideo(hCamera As IntPtr, numFrames As Integer, data As Byte()) As Boolean
            Return NoCamera()
        End Function

        Public Shared Function LucamSaveImageEx(hCamera As IntPtr, width As Integer, height As Integer, pixelFormat As LucamPixelFormat,
                                                data As Byte(), fileName As String) As Boolean
            Return NoCamera()
        End Function

    End Class

    Public NotInheritable Class api

        ''' <summary>
        ''' The stub's LucamGetProperty never writes value, so this always returns 0 rather than a
        ''' reading from the camera, and flags stays as passed in.
        ''' </summary>
        Public Shared Function GetProperty(hCamera As IntPtr, prop As dll.LucamProperty, ByRef flags As dll.LucamPropertyFlag) As Single
            Dim value As Single
            dll.LucamGetProperty(hCamera, prop, value, flags)
            Return value
        End Function

        ''' <summary>
        ''' The value and flags are ignored and nothing is set; the result is always False.
        ''' </summary>
        Public Shared Function SetProperty(hCamera As IntPtr, prop As dll.LucamProperty, value As Single, flags As dll.LucamPropertyFlag) As Boolean
            Return dll.NoCamera()
        End Function

    End Class

End Namespace

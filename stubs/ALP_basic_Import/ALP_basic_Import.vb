' Stand-in for the ViALUX ALP basic API import (the wrapper over the DLL named in the program's
' AlpDllFileName.ff): no DMD is connected, so AlpbDevAlloc finds no device and every call on a
' device reports ALPB_ERR_NOT_FOUND; no DLL is loaded.
Public NotInheritable Class ALP_basic_Import

    Public Enum AlpBasicReturnCodes
        ALPB_SUCCESS = 0
        ALPB_SUCC_PARTIAL
        ALPB_ERROR
        ALPB_ERR_NOT_FOUND
        ALPB_ERR_DUPLICATE
        ALPB_ERR_INIT
        ALPB_ERR_RESET
        ALPB_ERR_HDEVICE
        ALPB_ERR_DISCONNECT
        ALPB_ERR_CONNECTION
        ALPB_ERR_MT
        ALPB_ERR_HALT
        ALPB_ERR_MEM
        ALPB_ERR_MEM_I
        ALPB_ERR_PARAM
        ALPB_ERR_DONGLE
    End Enum

    Public Enum AlpBasicValues
        [DEFAULT] = 0
    End Enum

    Public Enum AlpBasicDevTypes
        ALPB_DEV_SERIAL
        ALPB_DEV_DMDTYPE
    End Enum

    Public Enum AlpBasicDmdTypes As UInteger
        ALPB_DMDTYPE_XGA_055A
        ALPB_DMDTYPE_XGA_06A
        ALPB_DMDTYPE_XGA_055X
        ALPB_DMDTYPE_XGA_07A
        ALPB_DMDTYPE_XGA_NIR
        ALPB_DMDTYPE_SXGA_PLUS_A
        ALPB_DMDTYPE_1080P_095A
        ALPB_DMDTYPE_1080P_095B
        ALPB_DMDTYPE_WUXGA_096A
        ALPB_DMDTYPE_DISCONNECT
    End Enum

    Public Enum ResetTypes
        ALPB_RESET_GLOBAL
    End Enum

    ''' <summary>
    ''' deviceId is never written, so the caller's variable keeps its old value; the real ALP basic
    ''' call returns a device handle there when it finds a device.
    ''' </summary>
    Public Shared Function AlpbDevAlloc(deviceNumber As Integer, ByRef deviceId As Integer) As Integer
        Return AlpBasicReturnCodes.ALPB_ERR_NOT_FOUND
    End Function

    Public Shared Function AlpbDevFree(deviceId As Integer) As Integer
        Return AlpBasicReturnCodes.ALPB_ERR_NOT_FOUND
    End Function

    Public Shared Function AlpbDevInquire(deviceId As Integer, inquireType As AlpBasicDevTypes, ByRef value As UInteger) As Integer
        Return AlpBasicReturnCodes.ALPB_ERR_NOT_FOUND
    End Function

    Public Shared Function AlpbDevLoadRows(deviceId As Integer, image As Byte(), firstRow As Integer, lastRow As Integer) As Integer
        Return AlpBasicReturnCodes.ALPB_ERR_NOT_FOUND
    End Function

    Public Shared Function AlpbDevClear(deviceId As Integer, firstBlock As Integer, lastBlock As Integer) As Integer
        Return AlpBasicReturnCodes.ALPB_ERR_NOT_FOUND
    End Function

    Public Shared Function AlpbDevReset(deviceId As Integer, resetType As ResetTypes, resetValue As Integer) As Integer
        Return AlpBasicReturnCodes.ALPB_ERR_NOT_FOUND
    End Function

    Public Shared Function AlpbDllGetResultText(result As Integer) As String
        Select Case result
            Case AlpBasicReturnCodes.ALPB_SUCCESS
                Return "success"
            Case AlpBasicReturnCodes.ALPB_ERR_NOT_FOUND
                Return "no ALP device found: no DMD is connected"
            Case Else
                Return "ALP basic result " & result
        End Select
    End Function

End Class

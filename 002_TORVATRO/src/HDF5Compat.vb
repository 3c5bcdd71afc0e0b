Imports System.Runtime.InteropServices
Imports System.Text

Module HDF5Compat
    ' H5Fcreate / H5Fopen flags and the default property list, under the C library's names.
    Public Enum H5F_ACC As ULong
        RDWR = 1
        TRUNC = 2
    End Enum

    Public NotInheritable Class H5P
        Public Const [DEFAULT] As Long = 0
    End Class

    <DllImport("hdf5.dll", EntryPoint:="H5Fcreate", CharSet:=CharSet.Ansi, CallingConvention:=CallingConvention.Cdecl)>
    Private Function H5Fcreate_raw(filename As IntPtr, flags As ULong, fcpl_id As Long, fapl_id As Long) As Long
    End Function

    <DllImport("hdf5.dll", EntryPoint:="H5Fopen", CharSet:=CharSet.Ansi, CallingConvention:=CallingConvention.Cdecl)>
    Private Function H5Fopen_raw(filename As IntPtr, flags As ULong, fapl_id As Long) As Long
    End Function

    <System.Runtime.InteropServices.DllImport("hdf5.dll", EntryPoint:="H5garbage_collect", CallingConvention:=System.Runtime.InteropServices.CallingConvention.Cdecl)>
    Public Function H5garbage_collect() As Integer
    End Function

    Private Function ToUtf8Ptr(path As String) As IntPtr
        ' The terminator is appended before encoding so the native side reads a C string; "é"
        ' encodes to 2 bytes, giving a 3-byte buffer.
        ' The C library takes the path as it is: off Windows, the program's backslashes become slashes.
        If IO.Path.DirectorySeparatorChar = "/"c AndAlso path IsNot Nothing Then path = path.Replace("\"c, "/"c)
        Dim bytes = System.Text.Encoding.UTF8.GetBytes(path & vbNullChar)
        ' The caller owns this unmanaged buffer and must release it with FreeHGlobal.
        Dim p = System.Runtime.InteropServices.Marshal.AllocHGlobal(bytes.Length)
        System.Runtime.InteropServices.Marshal.Copy(bytes, 0, p, bytes.Length)
        Return p
    End Function

    ''' <summary>
    ''' The id is returned unchecked; HDF5 reports failure as a negative value.
    ''' </summary>
    Public Function H5FCreateUTF8(path As String, flags As ULong,
                                  fcpl As Long, fapl As Long) As Long
        Dim p = ToUtf8Ptr(path)
        Dim id = H5Fcreate_raw(p, flags, fcpl, fapl)
        Runtime.InteropServices.Marshal.FreeHGlobal(p)
        Return id
    End Function

    Public Function H5FOpenUTF8(path As String, flags As ULong, fapl As Long) As Long
        Dim p = ToUtf8Ptr(path)
        Dim id = H5Fopen_raw(p, flags, fapl)
        Runtime.InteropServices.Marshal.FreeHGlobal(p)
        Return id
    End Function
End Module

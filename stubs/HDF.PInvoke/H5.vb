' Stand-in for HDF.PInvoke's H5 class (library open/close and the index enums), over the HDF5 1.10 C library.
Imports System.Collections.Generic

<Assembly: System.Runtime.CompilerServices.InternalsVisibleTo("PureHDF")>

Namespace HDF.PInvoke

    Public NotInheritable Class H5

        Public Enum index_t
            NAME = 0
        End Enum

        Public Enum iter_order_t
            INC = 0
            NATIVE = 2
        End Enum

        <DllImport("hdf5.dll", EntryPoint:="H5open", CallingConvention:=CallingConvention.Cdecl)>
        Public Shared Function open() As Integer
        End Function

        <DllImport("hdf5.dll", EntryPoint:="H5close", CallingConvention:=CallingConvention.Cdecl)>
        Public Shared Function close() As Integer
        End Function

        ' The library's predefined ids (H5T_NATIVE_INT_g ...) are exported variables set by H5open;
        ' they are read from the loaded library each time, since H5close and a new H5open renew them.
        <DllImport("libdl.so.2", EntryPoint:="dlopen")>
        Private Shared Function dlopen(file As String, mode As Integer) As IntPtr
        End Function

        <DllImport("libdl.so.2", EntryPoint:="dlsym")>
        Private Shared Function dlsym(handle As IntPtr, name As String) As IntPtr
        End Function

        Private Shared ReadOnly Addresses As New Dictionary(Of String, IntPtr)

        Friend Shared Function GlobalId(symbol As String) As Long
            open()
            Dim address As IntPtr
            SyncLock Addresses
                If Not Addresses.TryGetValue(symbol, address) Then
                    address = dlsym(dlopen("libhdf5_serial.so.103", 1), symbol)
                    If address = IntPtr.Zero Then Throw New EntryPointNotFoundException(symbol)
                    Addresses(symbol) = address
                End If
            End SyncLock
            Return Marshal.ReadInt64(address)
        End Function

    End Class

End Namespace

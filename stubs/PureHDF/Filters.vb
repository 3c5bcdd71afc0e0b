' Stand-in for PureHDF's filter registry and its LZF filter: registers an LZF decoder (filter id 32000) with the HDF5 C library.
Namespace PureHDF.Filters

    Public NotInheritable Class H5Filter

        ' H5Z_class2_t of HDF5 1.10.
        <StructLayout(LayoutKind.Sequential)>
        Private Structure H5Z_class2_t
            Public version As Integer
            Public id As Integer
            Public encoder_present As UInteger
            Public decoder_present As UInteger
            Public name As IntPtr
            Public can_apply As IntPtr
            Public set_local As IntPtr
            Public filter As IntPtr
        End Structure

        <DllImport("hdf5.dll", EntryPoint:="H5Zregister", CallingConvention:=CallingConvention.Cdecl)>
        Private Shared Function H5Zregister(ByRef cls As H5Z_class2_t) As Integer
        End Function

        ' Filters handed to the library stay referenced here, since it calls them back later.
        Private Shared ReadOnly Registered As New List(Of LzfFilter)

        Public Shared Sub Register(filter As LzfFilter)
            Dim cls As New H5Z_class2_t With {
                .version = 1, .id = LzfFilter.Id, .encoder_present = 0, .decoder_present = 1,
                .name = Marshal.StringToHGlobalAnsi("lzf"),
                .filter = Marshal.GetFunctionPointerForDelegate(filter.Callback)}
            If H5Zregister(cls) < 0 Then Throw New Exception("Unable to register the LZF filter")
            SyncLock Registered
                Registered.Add(filter)
            End SyncLock
        End Sub

    End Class

    ''' <summary>LZF decompression for chunks written with the LZF filter (id 32000).</summary>
    Public Class LzfFilter

        Friend Const Id As Integer = 32000
        Private Const FLAG_REVERSE As UInteger = &H100UI

        <UnmanagedFunctionPointer(CallingConvention.Cdecl)>
        Friend Delegate Function H5Z_func_t(flags As UInteger, cd_nelmts As IntPtr, cd_values As IntPtr, nbytes As IntPtr, ByRef buf_size As IntPtr, ByRef buf As IntPtr) As IntPtr

        Friend ReadOnly Callback As H5Z_func_t = AddressOf Filter

        <DllImport("hdf5.dll", EntryPoint:="H5allocate_memory", CallingConvention:=CallingConvention.Cdecl)>
        Private Shared Function H5allocate_memory(size As IntPtr, <MarshalAs(UnmanagedType.U1)> clear As Boolean) As IntPtr
        End Function

        <DllImport("hdf5.dll", EntryPoint:="H5free_memory", CallingConvention:=CallingConvention.Cdecl)>
        Private Shared Function H5free_memory(mem As IntPtr) As Integer
        End Function

        ' Returns the size of the decoded chunk put in buf, or 0 (failure) for encoding or bad data.
        Private Function Filter(flags As UInteger, cd_nelmts As IntPtr, cd_values As IntPtr, nbytes As IntPtr, ByRef buf_size As IntPtr, ByRef buf As IntPtr) As IntPtr
            If (flags And FLAG_REVERSE) = 0 Then Return IntPtr.Zero
            Dim input(CInt(nbytes) - 1) As Byte
            Marshal.Copy(buf, input, 0, input.Length)
            ' The third client value is the chunk size in bytes when the writer stored it.
            Dim outSize As Integer = 0
            If CLng(cd_nelmts) >= 3 Then outSize = Marshal.ReadInt32(cd_values, 8)
            If outSize <= 0 Then outSize = Math.Max(CInt(buf_size), input.Length) * 2
            Dim output() As Byte
            Dim length As Integer
            Do
                output = New Byte(outSize - 1) {}
                length = Decompress(input, output)
                If length >= 0 Then Exit Do
                If length = -2 Then Return IntPtr.Zero
                outSize *= 2
            Loop
            Dim result As IntPtr = H5allocate_memory(New IntPtr(outSize), False)
            If result = IntPtr.Zero Then Return IntPtr.Zero
            Marshal.Copy(output, 0, result, length)
            H5free_memory(buf)
            buf = result
            buf_size = New IntPtr(outSize)
            Return New IntPtr(length)
        End Function

        ''' <summary>
        ''' Decodes LZF: a control byte below 32 starts a run of control+1 literal bytes; otherwise its
        ''' top 3 bits give the match length - 2 (7 means one more length byte follows) and its low 5
        ''' bits with the next byte give the distance - 1 back in the output. Gives the decoded length,
        ''' -1 when the output is too small, -2 for corrupt input.
        ''' </summary>
        Friend Shared Function Decompress(input As Byte(), output As Byte()) As Integer
            Dim ip As Integer = 0
            Dim op As Integer = 0
            While ip < input.Length
                Dim ctrl As Integer = input(ip)
                ip += 1
                If ctrl < 32 Then
                    Dim run As Integer = ctrl + 1
                    If ip + run > input.Length Then Return -2
                    If op + run > output.Length Then Return -1
                    Buffer.BlockCopy(input, ip, output, op, run)
                    ip += run
                    op += run
                Else
                    Dim len As Integer = ctrl >> 5
                    If len = 7 Then
                        If ip >= input.Length Then Return -2
                        len += input(ip)
                        ip += 1
                    End If
                    If ip >= input.Length Then Return -2
                    Dim ref As Integer = op - ((ctrl And &H1F) << 8) - 1 - input(ip)
                    ip += 1
                    len += 2
                    If ref < 0 Then Return -2
                    If op + len > output.Length Then Return -1
                    For k As Integer = 0 To len - 1
                        output(op + k) = output(ref + k)
                    Next
                    op += len
                End If
            End While
            Return op
        End Function

    End Class

End Namespace

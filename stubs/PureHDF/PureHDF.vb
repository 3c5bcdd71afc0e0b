' Stand-in for PureHDF: H5File.OpenRead, NativeFile.Dataset(...).Read(Of T) with a HyperslabSelection, done through the HDF5 C library.
Imports HDF.PInvoke

Namespace PureHDF

    Public NotInheritable Class H5File
        Public Shared Function OpenRead(filePath As String) As VOL.Native.NativeFile
            Dim id As Long = H5F.open(filePath, H5F.ACC_RDONLY)
            If id < 0 Then Throw New Exception("Unable to open the HDF5 file " & filePath)
            Return New VOL.Native.NativeFile(id)
        End Function
    End Class

End Namespace

Namespace PureHDF.Selections

    ''' <summary>One block of the given size at the given start, in each of rank dimensions.</summary>
    Public Class HyperslabSelection
        Friend ReadOnly Starts As ULong()
        Friend ReadOnly Blocks As ULong()
        Public Sub New(rank As Integer, starts As ULong(), blocks As ULong())
            If starts.Length <> rank OrElse blocks.Length <> rank Then Throw New ArgumentException("The rank does not match the starts and blocks.")
            Me.Starts = starts
            Me.Blocks = blocks
        End Sub
    End Class

End Namespace

Namespace PureHDF.VOL.Native

    Public Class NativeFile
        Implements IDisposable

        Friend ReadOnly Id As Long

        Friend Sub New(id As Long)
            Me.Id = id
        End Sub

        ''' <summary>
        ''' Nothing is opened or checked here, so a wrong path only fails when Read opens the
        ''' dataset; PureHDF looks the dataset up at this call.
        ''' </summary>
        Public Function Dataset(path As String) As NativeDataset
            Return New NativeDataset(Me, path)
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            H5F.close(Id)
        End Sub
    End Class

    Public Class NativeDataset

        ' Memory type of each element type T may be read as.
        Private Shared ReadOnly MemoryTypes As New Dictionary(Of Type, String) From {
            {GetType(Byte), "H5T_NATIVE_UINT8_g"}, {GetType(Short), "H5T_NATIVE_INT16_g"},
            {GetType(UShort), "H5T_NATIVE_UINT16_g"}, {GetType(Integer), "H5T_NATIVE_INT32_g"},
            {GetType(Long), "H5T_NATIVE_INT64_g"}, {GetType(Single), "H5T_NATIVE_FLOAT_g"},
            {GetType(Double), "H5T_NATIVE_DOUBLE_g"}}

        <DllImport("hdf5.dll", EntryPoint:="H5Tget_native_type", CallingConvention:=CallingConvention.Cdecl)>
        Private Shared Function H5Tget_native_type(type_id As Long, direction As Integer) As Long
        End Function

        Private ReadOnly File As NativeFile
        Private ReadOnly Path As String

        Friend Sub New(file As NativeFile, path As String)
            Me.File = file
            Me.Path = path
        End Sub

        ''' <summary>
        ''' Reads the selection (or the whole dataset) as an array of T's element type, or as a single
        ''' T (the first element) when T is not an array.
        ''' </summary>
        Public Function Read(Of T)(Optional fileSelection As Selections.HyperslabSelection = Nothing) As T
            Dim elementType As Type = If(GetType(T).IsArray, GetType(T).GetElementType(), GetType(T))
            Dim symbol As String = Nothing
            ' Only these seven element types are read here; PureHDF also reads strings, compound
            ' and other types, which raise NotSupportedException in this stub.
            If Not MemoryTypes.TryGetValue(elementType, symbol) Then Throw New NotSupportedException("Cannot read a dataset as " & elementType.Name)
            Dim dset As Long = H5D.open(File.Id, Path)
            If dset < 0 Then Throw New Exception("Unable to open the dataset " & Path)
            Dim fileSpace As Long = H5D.get_space(dset)
            Dim memSpace As Long = H5S.ALL
            ' Values of the same kind and size are taken bit for bit (e.g. uint16 as Short), as
            ' PureHDF copies them; others are converted by the library.
            Dim fileType As Long = H5D.get_type(dset)
            Dim memType As Long = H5.GlobalId(symbol)
            Dim fileClass As H5T.class_t = H5T.get_class(fileType)
            Dim isFloat As Boolean = elementType Is GetType(Single) OrElse elementType Is GetType(Double)
            If CInt(H5T.get_size(fileType)) = Marshal.SizeOf(elementType) AndAlso
                ((fileClass = H5T.class_t.FLOAT AndAlso isFloat) OrElse (fileClass = H5T.class_t.INTEGER AndAlso Not isFloat)) Then
                memType = H5Tget_native_type(fileType, 0)
            End If
            Dim handle As GCHandle
            Try
                Dim count As Long
                If fileSelection Is Nothing Then
                    count = H5S.get_simple_extent_npoints(fileSpace)
                Else
                    If H5S.select_hyperslab(fileSpace, H5S.seloper_t.SET, fileSelection.Starts, Nothing, fileSelection.Blocks, Nothing) < 0 Then
                        Throw New Exception("The selection does not fit the dataset " & Path)
                    End If
                    count = 1
                    For Each b In fileSelection.Blocks
                        count *= CLng(b)
                    Next
                    memSpace = H5S.create_simple(1, New ULong() {CULng(count)}, Nothing)
                End If
                Dim result As Array = Array.CreateInstance(elementType, count)
                handle = GCHandle.Alloc(result, GCHandleType.Pinned)
                If H5D.read(dset, memType, memSpace, If(fileSelection Is Nothing, H5S.ALL, fileSpace), H5P.DEFAULT, handle.AddrOfPinnedObject()) < 0 Then
                    Throw New Exception("Unable to read the dataset " & Path)
                End If
                If GetType(T).IsArray Then Return CType(CObj(result), T)
                Return CType(result.GetValue(0), T)
            Finally
                If handle.IsAllocated Then handle.Free()
                If memSpace <> H5S.ALL Then H5S.close(memSpace)
                If memType <> H5.GlobalId(symbol) Then H5T.close(memType)
                H5T.close(fileType)
                H5S.close(fileSpace)
                H5D.close(dset)
            End Try
        End Function
    End Class

End Namespace

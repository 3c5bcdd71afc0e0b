' Wraps one HDF5 file on disk, named by the path given at construction, for reading and writing
' named datasets and root-level groups. Every public operation opens the file, does its work and
' closes it again, so no HDF5 handle is held between calls. The only state shared between calls is
' the path and the cached list of root link names. WriteData and ReadData are paired: WriteData
' picks an HDF5 type through GetH5Type and stores scalars, arrays or null-padded strings. ReadData
' sizes a byte buffer from the stored dataspace and hands it, by rank, to one of the ConvertBytes
' overloads.
Imports System.IO
Imports HDF.PInvoke
Imports System.Runtime.InteropServices

Public Class H5File
    Private ReadOnly _H5Version As String = "V1.00"
    Private ReadOnly _path As String
    ''' <summary>
    ''' Names of the links directly under the root, with every slash removed, refilled by each
    ''' IterateGroups call; GroupList hands out this same list object.
    ''' </summary>
    Private _groupList As New List(Of String)
    ReadOnly Property GroupList As List(Of String)
        Get
            GroupList = _groupList
        End Get
    End Property

    Sub New(Optional ByVal FilePath As String = Nothing)
        _path = FilePath

        Dim FileId As Long

        ' A missing file is created and then given the header group. An existing file is opened
        ' read-write only to fill GroupList with its root link names.
        If Not File.Exists(_path) Then
            FileId = H5F.create(_path, H5F.ACC_TRUNC)
            H5F.close(FileId)
            WriteHeader()
        Else
            FileId = H5F.open(_path, H5F.ACC_RDWR)
            IterateGroups(FileId)
        End If
        H5F.close(FileId)
    End Sub


    ''' <summary>
    ''' The header group's name starts with 0_, so it takes index 0 of the numeric-prefix naming
    ''' that GetIndex relies on.
    ''' </summary>
    Private Sub WriteHeader()
        AddGroup("0_FILE HEADER")
        WriteData(Of String)("0_FILE HEADER/Destination Software", "TORVATRO-SOFTWARE")
        WriteData(Of String)("0_FILE HEADER/Creation Date", Date.Now.ToString)
        WriteData(Of String)("0_FILE HEADER/Software Version", "V5.00")
        WriteData(Of String)("0_FILE HEADER/File Format Version", _H5Version)
        WriteData(Of String)("0_FILE HEADER/Comments", "")
    End Sub

    ''' <summary>
    ''' Refreshes GroupList and returns the number of root links, which callers use as the next free
    ''' numeric prefix; a file holding 0_FILE HEADER, 1_TENS and 2_TENS returns 3.
    ''' </summary>
    Public Function GetIndex() As Integer
        Dim FileId As Long = H5F.open(_path, H5F.ACC_RDONLY)
        IterateGroups(FileId)
        H5F.close(FileId)
        GetIndex = _groupList.Count
    End Function

    ''' <summary>
    ''' Returns one more than the highest numeric prefix among root links whose text between the
    ''' first and second underscore equals category, or 1 when none match. With 0_FILE HEADER,
    ''' 1_TENS and 3_TENS and category TENS, the maximum is 3 and the result is 4. Because And does
    ''' not short-circuit, parts(1) and CInt(parts(0)) are evaluated for every name, so every root
    ''' name needs an underscore and an integer prefix.
    ''' </summary>
    Public Function GetIndex(ByVal category As String) As Integer
        Dim FileId As Long = H5F.open(_path, H5F.ACC_RDONLY)
        IterateGroups(FileId)
        H5F.close(FileId)
        Dim Maxindex As Integer = 0
        For index = 0 To _groupList.Count - 1
            Dim parts = _groupList(index).Split("_")
            If parts(1) = category And CInt(parts(0)) > Maxindex Then Maxindex = CInt(parts(0))
        Next index
        GetIndex = Maxindex + 1
    End Function

    ''' <summary>
    ''' Maps T, or its element type when T is an array, to an HDF5 type id. Numeric types return the
    ''' library's predefined native ids. String returns a new copy of the C string type fixed at 256
    ''' bytes, which the caller must close. Data only appears in the exception message.
    ''' </summary>
    Private Function GetH5Type(Of T)(ByVal Data As T) As Long

        Dim dataType As Type = If(GetType(T).IsArray, GetType(T).GetElementType(), GetType(T))

        If dataType Is GetType(Boolean) Then
            Return H5T.NATIVE_HBOOL
        ElseIf dataType Is GetType(Integer) Then
            Return H5T.NATIVE_INT
        ElseIf dataType Is GetType(Single) Then
            Return H5T.NATIVE_FLOAT
        ElseIf dataType Is GetType(Double) Then
            Return H5T.NATIVE_DOUBLE
        ElseIf dataType Is GetType(Long) Then
            Return H5T.NATIVE_INT64
        ElseIf dataType Is GetType(Byte) Then
            Return H5T.NATIVE_UINT8
        ElseIf dataType Is GetType(String) Then
            Dim stringTypeId As Long = H5T.copy(H5T.C_S1)
            H5T.set_size(stringTypeId, New IntPtr(256))
            Return stringTypeId
        Else
            Throw New NotSupportedException($"Type <{GetType(T).Name}> is not supported (from {Data}).")
        End If

    End Function

    ''' <summary>
    ''' Opens the file read-only and the named dataset, and returns the default of T (Nothing for
    ''' String, 0 for Integer) when the open fails, so a missing dataset reads as empty or zero. The
    ''' read and the conversion happen in ProcessData.
    ''' </summary>
    Public Function ReadData(Of T)(dataSetName As String) As T

        Dim fileId As Long = H5F.open(_path, H5F.ACC_RDONLY)

        ' Ouvrir l'ensemble de données existant

        Dim datasetId As Long = H5D.open(fileId, dataSetName)
        If (fileId = -1) Or (datasetId = -1) Then
            ' Fermer l'ensemble de données et le fichier ouvert
            H5D.close(datasetId)
            H5F.close(fileId)
            Return Nothing
        End If

        ' Obtenir le type de données de l'ensemble de données
        Dim datatype As Long = H5D.get_type(datasetId)

        ' Obtenir l'espace de données de l'ensemble de données
        Dim dataspace As Long = H5D.get_space(datasetId)

        ' Obtenir la taille du type de données
        Dim size As IntPtr = H5T.get_size(datatype)

        ' Obtenir les dimensions de l'espace de données
        Dim dimensions(H5S.get_simple_extent_ndims(dataspace) - 1) As ULong
        H5S.get_simple_extent_dims(dataspace, dimensions, Nothing)

        Dim Value As T = ProcessData(Of T)(datasetId, dataspace)

        ' Fermer l'ensemble de données et les ressources associées
        H5T.close(datatype)
        H5S.close(dataspace)
        H5D.close(datasetId)

        ' Fermer le fichier
        H5F.close(fileId)

        ' Retourner la valeur lue de type T
        Return Value
    End Function

    ''' <summary>
    ''' Reads the whole dataset into a byte buffer sized as element count times stored element size,
    ''' then picks a conversion by rank. A scalar string has rank 0, so its dimension array is empty
    ''' and the aggregate seeded with 1 gives totalSize 1. A 100-by-3 double dataset gives 300
    ''' elements and a 2400-byte buffer. The stored type is passed as the memory type, so each
    ''' element arrives at its stored size.
    ''' </summary>
    Private Function ProcessData(Of T)(datasetId As Long, dataspaceId As Long) As T
        Dim Value As T
        Dim Datatype As Long
        Dim Size As IntPtr
        Dim RowCount As Integer
        Dim dimensions() As ULong
        Dim totalSize As Integer
        Dim BytesData() As Byte

        Datatype = H5D.get_type(datasetId)
        Size = H5T.get_size(Datatype)
        RowCount = H5S.get_simple_extent_ndims(dataspaceId) '  Si la donnée est un array 1 ou 2 dimensions, il y a erreur si ce nombre est >2
        ReDim dimensions(RowCount - 1)
        H5S.get_simple_extent_dims(dataspaceId, dimensions, Nothing)

        totalSize = dimensions.Aggregate(Of Integer)(1, Function(a, b) a * b)

        ReDim BytesData(totalSize * CInt(Size) - 1)

        ' Pinning keeps the buffer at a fixed address while the native library writes into it
        ' through dataPtr.
        Dim Handle As GCHandle = GCHandle.Alloc(BytesData, GCHandleType.Pinned)
        Dim dataPtr As IntPtr = Handle.AddrOfPinnedObject()

        H5D.read(datasetId, Datatype, 0, 0, 0, dataPtr)

        Handle.Free()
        H5T.close(Datatype)
        H5S.close(dataspaceId)
        H5D.close(datasetId)

        ' A single element of rank 0 or 1 comes back as a scalar unless T is an array type. This
        ' is how WriteData stores non-array values.
        If totalSize = 1 AndAlso (RowCount = 0 Or RowCount = 1) AndAlso Not GetType(T).IsArray Then
            Value = ConvertBytes(Of T)(BytesData)
        ElseIf totalSize >= 1 AndAlso RowCount = 1 Then
            Value = ConvertBytes(Of T)(BytesData, totalSize)
        ElseIf totalSize >= 1 AndAlso RowCount = 2 Then
            Value = ConvertBytes(Of T)(BytesData, CInt(dimensions(0)), CInt(dimensions(1)))
        End If
        ' A rank above 2, or a dataset with zero elements, matches no branch and returns the
        ' default of T.
        Return Value
    End Function

    ''' <summary>
    ''' Decodes only the first element: numeric types read from offset 0 in the machine's byte
    ''' order. A string decodes the whole 256-byte buffer as ASCII.
    ''' </summary>
    Private Function ConvertBytes(Of T)(ByVal dataBytes() As Byte) As T
        Dim elementType As Type = GetType(T)

        If elementType Is GetType(Boolean) Then
            Return CType(CObj(BitConverter.ToBoolean(dataBytes, 0)), T)
        ElseIf elementType Is GetType(Int16) Then
            Return CType(CObj(BitConverter.ToInt16(dataBytes, 0)), T)
        ElseIf elementType Is GetType(Integer) Then
            Return CType(CObj(BitConverter.ToInt32(dataBytes, 0)), T)
        ElseIf elementType Is GetType(Long) Then
            Return CType(CObj(BitConverter.ToInt64(dataBytes, 0)), T)
        ElseIf elementType Is GetType(Single) Then
            Return CType(CObj(BitConverter.ToSingle(dataBytes, 0)), T)
        ElseIf elementType Is GetType(Double) Then
            Return CType(CObj(BitConverter.ToDouble(dataBytes, 0)), T)
        ElseIf elementType Is GetType(String) Then
            ' TrimEnd strips the trailing null padding that WriteData adds; a null inside the text
            ' is kept.
            Return CType(CObj(System.Text.Encoding.ASCII.GetString(dataBytes).TrimEnd(vbNullChar)), T)
        Else
            Throw New Exception($"Type {GetType(T).Name} n'est pas supporté.")
        End If
    End Function

    ''' <summary>
    ''' elementSize is the stored size of one element, taken from the buffer length. T must be an
    ''' array type here.
    ''' </summary>
    Private Function ConvertBytes(Of T)(ByVal dataBytes() As Byte, ByVal RowCount As Integer) As T
        Dim elementSize As Integer = dataBytes.Length \ RowCount
        Dim elementType As Type = GetType(T).GetElementType()

        If elementType Is GetType(Boolean) Then
            Dim result(RowCount - 1) As Boolean
            For i As Integer = 0 To RowCount - 1
                result(i) = BitConverter.ToBoolean(dataBytes, i * elementSize)
            Next
            Return CType(CObj(result), T)
        ElseIf elementType Is GetType(Short) Then
            Dim result(RowCount - 1) As Short
            For i As Integer = 0 To RowCount - 1
                result(i) = BitConverter.ToInt16(dataBytes, i * elementSize)
            Next
            Return CType(CObj(result), T)
        ElseIf elementType Is GetType(Integer) Then
            Dim result(RowCount - 1) As Integer
            For i As Integer = 0 To RowCount - 1
                result(i) = BitConverter.ToInt32(dataBytes, i * elementSize)
            Next
            Return CType(CObj(result), T)
        ElseIf elementType Is GetType(Long) Then
            Dim result(RowCount - 1) As Long
            For i As Integer = 0 To RowCount - 1
                result(i) = BitConverter.ToInt64(dataBytes, i * elementSize)
            Next
            Return CType(CObj(result), T)
        ElseIf elementType Is GetType(Single) Then
            Dim result(RowCount - 1) As Single
            For i As Integer = 0 To RowCount - 1
                result(i) = BitConverter.ToSingle(dataBytes, i * elementSize)
            Next
            Return CType(CObj(result), T)
        ElseIf elementType Is GetType(Double) Then
            Dim result(RowCount - 1) As Double
            For i As Integer = 0 To RowCount - 1
                result(i) = BitConverter.ToDouble(dataBytes, i * elementSize)
            Next
            Return CType(CObj(result), T)
        ElseIf elementType Is GetType(String) Then
            Dim result(RowCount - 1) As String
            For i As Integer = 0 To RowCount - 1
                ' Each string comes from its own slice; with 256-byte strings the buffer for 10
                ' values is 2560 bytes and element 3 spans bytes 768 to 1023.
                result(i) = System.Text.Encoding.ASCII.GetString(dataBytes, i * elementSize, elementSize).TrimEnd(vbNullChar)
            Next
            Return CType(CObj(result), T)
        Else
            Throw New Exception($"Type {GetType(T).Name} n'est pas supporté.")
        End If
    End Function

    ''' <summary>
    ''' Fills a RowCount-by-ColCount array, reading the buffer in the row-major order HDF5 uses for
    ''' two-dimensional data.
    ''' </summary>
    Private Function ConvertBytes(Of T)(ByVal dataBytes() As Byte, ByVal RowCount As Integer, ByVal ColCount As Integer) As T
        Dim elementSize As Integer = dataBytes.Length \ (RowCount * ColCount)
        Dim elementType As Type = GetType(T).GetElementType()

        If elementType Is GetType(Boolean) Then
            Dim result(RowCount - 1, ColCount - 1) As Boolean
            For i As Integer = 0 To RowCount - 1
                For j As Integer = 0 To ColCount - 1
                    ' Element (i, j) is flat index i * ColCount + j; in a 100-by-3 double dataset,
                    ' (1, 2) is flat index 5 at byte offset 40.
                    result(i, j) = BitConverter.ToBoolean(dataBytes, (i * ColCount + j) * elementSize)
                Next
            Next
            Return CType(CObj(result), T)
        ElseIf elementType Is GetType(Short) Then
            Dim result(RowCount - 1, ColCount - 1) As Short
            For i As Integer = 0 To RowCount - 1
                For j As Integer = 0 To ColCount - 1
                    result(i, j) = BitConverter.ToInt16(dataBytes, (i * ColCount + j) * elementSize)
                Next
            Next
            Return CType(CObj(result), T)
        ElseIf elementType Is GetType(Integer) Then
            Dim result(RowCount - 1, ColCount - 1) As Integer
            For i As Integer = 0 To RowCount - 1
                For j As Integer = 0 To ColCount - 1
                    result(i, j) = BitConverter.ToInt32(dataBytes, (i * ColCount + j) * elementSize)
                Next
            Next
            Return CType(CObj(result), T)
        ElseIf elementType Is GetType(Long) Then
            Dim result(RowCount - 1, ColCount - 1) As Long
            For i As Integer = 0 To RowCount - 1
                For j As Integer = 0 To ColCount - 1
                    result(i, j) = BitConverter.ToInt64(dataBytes, (i * ColCount + j) * elementSize)
                Next
            Next
            Return CType(CObj(result), T)
        ElseIf elementType Is GetType(Single) Then
            Dim result(RowCount - 1, ColCount - 1) As Single
            For i As Integer = 0 To RowCount - 1
                For j As Integer = 0 To ColCount - 1
                    result(i, j) = BitConverter.ToSingle(dataBytes, (i * ColCount + j) * elementSize)
                Next
            Next
            Return CType(CObj(result), T)
        ElseIf elementType Is GetType(Double) Then
            Dim result(RowCount - 1, ColCount - 1) As Double
            For i As Integer = 0 To RowCount - 1
                For j As Integer = 0 To ColCount - 1
                    result(i, j) = BitConverter.ToDouble(dataBytes, (i * ColCount + j) * elementSize)
                Next
            Next
            Return CType(CObj(result), T)
        ElseIf elementType Is GetType(String) Then
            Dim result(RowCount - 1, ColCount - 1) As String
            For i As Integer = 0 To RowCount - 1
                For j As Integer = 0 To ColCount - 1
                    result(i, j) = System.Text.Encoding.ASCII.GetString(dataBytes, (i * ColCount + j) * elementSize, elementSize).TrimEnd(vbNullChar)
                Next
            Next
            Return CType(CObj(result), T)
        Else
            Throw New Exception($"Type {GetType(T).Name} n'est pas supporté.")
        End If
    End Function

    ''' <summary>
    ''' Creates a new dataset at DataSetName and writes Data to it in one call. An array keeps its
    ''' rank and lengths: a Double(99, 2) gives dimensions {100, 3}. Other values get a one-element
    ''' dataspace, and strings get a scalar one. HDF5 refuses to create a dataset under a name that
    ''' already exists, and does not create missing parent groups here. Rewriting a value therefore
    ''' needs its group deleted and re-added first, as TENS.ToH5atex does.
    ''' </summary>
    Public Sub WriteData(Of T)(ByVal DataSetName As String, ByVal Data As T)
        Dim FileId As Long = H5F.open(_path, H5F.ACC_RDWR)

        Dim datatypeId As Long = GetH5Type(Of T)(Data)

        Dim dimensions() As ULong
        Dim dataspaceId As Long
        Dim DataPtr As System.IntPtr
        Dim Handle As GCHandle
        If GetType(T).IsArray Then
            Dim arrW As Array = CType(CObj(Data), Array)
            ReDim dimensions(arrW.Rank - 1)
            For i As Integer = 0 To arrW.Rank - 1
                dimensions(i) = arrW.GetLength(i)
            Next
        Else
            dimensions = {1}
        End If

        If GetType(T) Is GetType(String) Then
            dataspaceId = H5S.create(H5S.class_t.SCALAR)
        Else
            dataspaceId = H5S.create_simple(dimensions.Length, dimensions, Nothing)
        End If

        Dim datasetId1 = H5D.create(FileId, DataSetName, datatypeId, dataspaceId, 0, 0, 0)

        If GetType(T) Is GetType(String) Then
            ' Strings are ASCII-encoded, so non-ASCII characters become question marks, and are
            ' padded with nulls to the 256-byte type size. Only those 256 bytes are written, so
            ' longer text is cut.
            Dim bytesData As Byte() = System.Text.Encoding.ASCII.GetBytes(Data.ToString.PadRight(256, vbNullChar))
            Handle = GCHandle.Alloc(bytesData, GCHandleType.Pinned)
            DataPtr = Handle.AddrOfPinnedObject()
        Else
            ' For an array this pins its contiguous element storage; for a scalar such as an
            ' Integer it pins the boxed copy of the value.
            Handle = GCHandle.Alloc(Data, GCHandleType.Pinned)
            DataPtr = Handle.AddrOfPinnedObject()
        End If

        H5D.write(datasetId1, datatypeId, 0, 0, 0, DataPtr)

        Handle.Free()
        ' Only the string type id was created by GetH5Type; the native numeric ids are library
        ' constants and are not closed.
        If GetType(T) Is GetType(String) Then H5T.close(datatypeId)
        H5S.close(dataspaceId)
        H5D.close(datasetId1)
        H5F.close(FileId)

    End Sub

    ''' <summary>
    ''' Fails in HDF5 if Name already exists or its parent group is missing; the new group's id is
    ''' closed at once because only the link is needed.
    ''' </summary>
    Public Sub AddGroup(ByVal Name As String)
        Dim FileId As Long = H5F.open(_path, H5F.ACC_RDWR)
        H5G.close(H5G.create(FileId, Name))
        H5F.close(FileId)
    End Sub

    ''' <summary>
    ''' Removes the link Name, which drops that group and everything under it from the file's
    ''' hierarchy.
    ''' </summary>
    Public Sub DeleteGroup(ByVal Name As String)
        Dim FileId As Long = H5F.open(_path, H5F.ACC_RDWR)
        H5L.delete(FileId, Name)
        H5F.close(FileId)
    End Sub

    ''' <summary>
    ''' Clears GroupList and lists the root of a file the caller has already opened; the caller
    ''' keeps ownership of FileId and must close it.
    ''' </summary>
    Public Sub IterateGroups(ByVal FileId As Long)

        _groupList.Clear()
        IterateGroups(FileId, "/")
    End Sub

    ''' <summary>
    ''' Walks the links of groupId through an HDF5 callback and adds each name, prefixed with path,
    ''' to _groupList with all slashes removed, so /3_TENS becomes 3_TENS. Recursive defaults to
    ''' False and the inner call does not pass it, so only one level is listed. With Recursive set
    ''' on the first call, a child such as /3_TENS/0_PROJECT would be stored as 3_TENS0_PROJECT.
    ''' </summary>
    Private Sub IterateGroups(ByVal groupId As Long, ByVal path As String, Optional Recursive As Boolean = False)
        ' Iterator
        Dim iter As H5L.iterate_t = Function(group, name, ByRef info, op_data)
                                        Dim groupName = Marshal.PtrToStringAnsi(name)
                                        Dim subPath = $"{path}{groupName}"
                                        _groupList.Add(subPath.Replace("/", ""))
                                        If Recursive Then
                                            Dim subGroupId = H5G.open(group, groupName)
                                            IterateGroups(subGroupId, $"{subPath}/")
                                            H5G.close(subGroupId)
                                        End If
                                        ' Returning 0 tells HDF5 to go on to the next link; a
                                        ' positive value would stop the iteration early.
                                        Return 0
                                    End Function
        ' Index type and order
        Dim index_type = H5.index_t.NAME  ' 0 = name, 1 = creation order
        Dim order = H5.iter_order_t.NATIVE    ' 0 = inc, 1 = dec, 2 = native

        ' Optionally set starting index
        Dim idx As ULong = 0

        ' Iterate over links in group
        H5L.iterate(groupId, index_type, order, idx, iter, IntPtr.Zero)
    End Sub

End Class

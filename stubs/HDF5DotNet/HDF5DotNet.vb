' Stand-in for HDF5DotNet: its id classes, H5Array and the H5/H5F/H5D/H5S/H5T calls the program makes, done through HDF.PInvoke.
Imports Native = HDF.PInvoke

Namespace HDF5DotNet

    Public Class H5FileOrGroupId
        Friend ReadOnly Id As Long
        Friend Sub New(id As Long)
            Me.Id = id
        End Sub
    End Class

    Public Class H5FileId
        Inherits H5FileOrGroupId
        Friend Sub New(id As Long)
            MyBase.New(id)
        End Sub
    End Class

    Public Class H5DataSetId
        Friend ReadOnly Id As Long
        Friend Sub New(id As Long)
            Me.Id = id
        End Sub
    End Class

    Public Class H5DataSpaceId
        Friend ReadOnly Id As Long
        Friend Sub New(id As Long)
            Me.Id = id
        End Sub
    End Class

    Public Class H5DataTypeId
        Friend ReadOnly Id As Long
        Friend Sub New(id As Long)
            Me.Id = id
        End Sub
    End Class

    Public Class H5PropertyListId
        Friend ReadOnly Id As Long
        Public Sub New(id As Long)
            Me.Id = id
        End Sub
    End Class

    ''' <summary>The managed array (of T, any rank) that H5D.read fills.</summary>
    Public Class H5Array(Of T)
        Friend ReadOnly Data As Array
        Public Sub New(data As Array)
            Me.Data = data
        End Sub
    End Class

    Public NotInheritable Class H5
        Public Shared Sub Open()
            Native.H5.open()
        End Sub
        Public Shared Sub Close()
            Native.H5.close()
        End Sub
    End Class

    Public NotInheritable Class H5F
        Public Enum OpenMode
            ACC_RDONLY = 0
        End Enum
        Public Shared Function open(filename As String, mode As OpenMode) As H5FileId
            Dim id As Long = Native.H5F.open(filename, CUInt(mode))
            ' A failed open throws a plain Exception here. HDF5DotNet throws its own exception
            ' types, such as H5FopenException, and a caller's Catch on those types would not see
            ' this one.
            If id < 0 Then Throw New Exception("H5F.open: unable to open file " & filename)
            Return New H5FileId(id)
        End Function
        Public Shared Sub close(fileId As H5FileId)
            Native.H5F.close(fileId.Id)
        End Sub
    End Class

    Public NotInheritable Class H5D
        Public Shared Function open(groupId As H5FileOrGroupId, name As String) As H5DataSetId
            Dim id As Long = Native.H5D.open(groupId.Id, name)
            If id < 0 Then Throw New Exception("H5D.open: unable to open dataset " & name)
            Return New H5DataSetId(id)
        End Function
        Public Shared Function getSpace(dataSetId As H5DataSetId) As H5DataSpaceId
            ' A negative id from the library is wrapped without a check here, whereas HDF5DotNet
            ' throws when this call fails; the same holds for getType.
            Return New H5DataSpaceId(Native.H5D.get_space(dataSetId.Id))
        End Function
        Public Shared Function [getType](dataSetId As H5DataSetId) As H5DataTypeId
            Return New H5DataTypeId(Native.H5D.get_type(dataSetId.Id))
        End Function
        Public Shared Sub close(dataSetId As H5DataSetId)
            Native.H5D.close(dataSetId.Id)
        End Sub
        ''' <summary>Reads the whole dataset into the array, converting to the given memory type.</summary>
        Public Shared Sub read(Of T)(dataSetId As H5DataSetId, memType As H5DataTypeId, data As H5Array(Of T))
            Dim handle As GCHandle = GCHandle.Alloc(data.Data, GCHandleType.Pinned)
            Try
                If Native.H5D.read(dataSetId.Id, memType.Id, Native.H5S.ALL, Native.H5S.ALL, Native.H5P.DEFAULT, handle.AddrOfPinnedObject()) < 0 Then
                    Throw New Exception("H5D.read: unable to read the dataset")
                End If
            Finally
                handle.Free()
            End Try
        End Sub
    End Class

    Public NotInheritable Class H5S
        Public Shared Sub close(spaceId As H5DataSpaceId)
            Native.H5S.close(spaceId.Id)
        End Sub
        Public Shared Function getSimpleExtentDims(spaceId As H5DataSpaceId) As Long()
            Dim dims(Native.H5S.get_simple_extent_ndims(spaceId.Id) - 1) As ULong
            Native.H5S.get_simple_extent_dims(spaceId.Id, dims, Nothing)
            Return Array.ConvertAll(dims, Function(d) CLng(d))
        End Function
        Public Shared Function getSimpleExtentNPoints(spaceId As H5DataSpaceId) As Long
            Return Native.H5S.get_simple_extent_npoints(spaceId.Id)
        End Function
    End Class

    Public NotInheritable Class H5T
        Public Shared Sub close(typeId As H5DataTypeId)
            Native.H5T.close(typeId.Id)
        End Sub
    End Class

End Namespace

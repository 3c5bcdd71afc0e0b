' Stand-in for HDF.PInvoke's dataset, dataspace and datatype classes, over the HDF5 1.10 C library.
Namespace HDF.PInvoke

    Public NotInheritable Class H5D

        <DllImport("hdf5.dll", EntryPoint:="H5Dcreate2", CharSet:=CharSet.Ansi, CallingConvention:=CallingConvention.Cdecl)>
        Public Shared Function create(loc_id As Long, name As String, type_id As Long, space_id As Long, Optional lcpl_id As Long = H5P.DEFAULT, Optional dcpl_id As Long = H5P.DEFAULT, Optional dapl_id As Long = H5P.DEFAULT) As Long
        End Function

        <DllImport("hdf5.dll", EntryPoint:="H5Dopen2", CharSet:=CharSet.Ansi, CallingConvention:=CallingConvention.Cdecl)>
        Public Shared Function open(file_id As Long, name As String, Optional dapl_id As Long = H5P.DEFAULT) As Long
        End Function

        <DllImport("hdf5.dll", EntryPoint:="H5Dclose", CallingConvention:=CallingConvention.Cdecl)>
        Public Shared Function close(dset_id As Long) As Integer
        End Function

        <DllImport("hdf5.dll", EntryPoint:="H5Dget_space", CallingConvention:=CallingConvention.Cdecl)>
        Public Shared Function get_space(dset_id As Long) As Long
        End Function

        <DllImport("hdf5.dll", EntryPoint:="H5Dget_type", CallingConvention:=CallingConvention.Cdecl)>
        Public Shared Function get_type(dset_id As Long) As Long
        End Function

        <DllImport("hdf5.dll", EntryPoint:="H5Dread", CallingConvention:=CallingConvention.Cdecl)>
        Public Shared Function read(dset_id As Long, mem_type_id As Long, mem_space_id As Long, file_space_id As Long, plist_id As Long, buf As IntPtr) As Integer
        End Function

        <DllImport("hdf5.dll", EntryPoint:="H5Dwrite", CallingConvention:=CallingConvention.Cdecl)>
        Public Shared Function write(dset_id As Long, mem_type_id As Long, mem_space_id As Long, file_space_id As Long, plist_id As Long, buf As IntPtr) As Integer
        End Function

        <DllImport("hdf5.dll", EntryPoint:="H5Dvlen_reclaim", CallingConvention:=CallingConvention.Cdecl)>
        Public Shared Function vlen_reclaim(type_id As Long, space_id As Long, plist_id As Long, buf As IntPtr) As Integer
        End Function

    End Class

    Public NotInheritable Class H5S

        Public Const ALL As Long = 0

        ''' <summary>
        ''' Only SCALAR is named here, while the C library's H5S_class_t also has SIMPLE (1) and
        ''' NULL (2).
        ''' </summary>
        Public Enum class_t
            SCALAR = 0
        End Enum

        ''' <summary>
        ''' Only SET is named here, while HDF5's H5S_seloper_t also has OR, AND, XOR, NOTB, NOTA and
        ''' further operators for combining selections.
        ''' </summary>
        Public Enum seloper_t
            [SET] = 0
        End Enum

        <DllImport("hdf5.dll", EntryPoint:="H5Screate", CallingConvention:=CallingConvention.Cdecl)>
        Public Shared Function create(type As class_t) As Long
        End Function

        <DllImport("hdf5.dll", EntryPoint:="H5Screate_simple", CallingConvention:=CallingConvention.Cdecl)>
        Public Shared Function create_simple(rank As Integer, dims As ULong(), maxdims As ULong()) As Long
        End Function

        <DllImport("hdf5.dll", EntryPoint:="H5Sclose", CallingConvention:=CallingConvention.Cdecl)>
        Public Shared Function close(space_id As Long) As Integer
        End Function

        <DllImport("hdf5.dll", EntryPoint:="H5Sget_simple_extent_ndims", CallingConvention:=CallingConvention.Cdecl)>
        Public Shared Function get_simple_extent_ndims(space_id As Long) As Integer
        End Function

        <DllImport("hdf5.dll", EntryPoint:="H5Sget_simple_extent_dims", CallingConvention:=CallingConvention.Cdecl)>
        Public Shared Function get_simple_extent_dims(space_id As Long, <[In], Out> dims As ULong(), <[In], Out> maxdims As ULong()) As Integer
        End Function

        <DllImport("hdf5.dll", EntryPoint:="H5Sget_simple_extent_npoints", CallingConvention:=CallingConvention.Cdecl)>
        Public Shared Function get_simple_extent_npoints(space_id As Long) As Long
        End Function

        <DllImport("hdf5.dll", EntryPoint:="H5Sselect_hyperslab", CallingConvention:=CallingConvention.Cdecl)>
        Public Shared Function select_hyperslab(space_id As Long, op As seloper_t, start As ULong(), stride As ULong(), count As ULong(), block As ULong()) As Integer
        End Function

    End Class

    Public NotInheritable Class H5T

        ''' <summary>
        ''' Only three classes are named here. H5Tget_class also returns TIME (2), BITFIELD (4),
        ''' COMPOUND, ENUM, VLEN, ARRAY and others, and these come back as class_t values that match
        ''' none of these members.
        ''' </summary>
        Public Enum class_t
            [INTEGER] = 0
            FLOAT = 1
            [STRING] = 3
        End Enum

        ''' <summary>
        ''' HDF5's H5T_sign_t also has H5T_SGN_ERROR (-1), which get_sign returns on failure, and
        ''' NSGN (2); neither has a member here.
        ''' </summary>
        Public Enum sign_t
            NONE = 0
            SGN = 1
        End Enum

        ' H5T_VARIABLE, (size_t)-1.
        Public Shared ReadOnly VARIABLE As New IntPtr(-1)

        Public Shared ReadOnly Property C_S1 As Long
            Get
                Return H5.GlobalId("H5T_C_S1_g")
            End Get
        End Property

        Public Shared ReadOnly Property NATIVE_UCHAR As Long
            Get
                Return H5.GlobalId("H5T_NATIVE_UCHAR_g")
            End Get
        End Property

        Public Shared ReadOnly Property NATIVE_UINT8 As Long
            Get
                Return H5.GlobalId("H5T_NATIVE_UINT8_g")
            End Get
        End Property

        Public Shared ReadOnly Property NATIVE_UINT16 As Long
            Get
                Return H5.GlobalId("H5T_NATIVE_UINT16_g")
            End Get
        End Property

        Public Shared ReadOnly Property NATIVE_INT As Long
            Get
                Return H5.GlobalId("H5T_NATIVE_INT_g")
            End Get
        End Property

        Public Shared ReadOnly Property NATIVE_INT64 As Long
            Get
                Return H5.GlobalId("H5T_NATIVE_INT64_g")
            End Get
        End Property

        Public Shared ReadOnly Property NATIVE_FLOAT As Long
            Get
                Return H5.GlobalId("H5T_NATIVE_FLOAT_g")
            End Get
        End Property

        Public Shared ReadOnly Property NATIVE_DOUBLE As Long
            Get
                Return H5.GlobalId("H5T_NATIVE_DOUBLE_g")
            End Get
        End Property

        Public Shared ReadOnly Property NATIVE_HBOOL As Long
            Get
                Return H5.GlobalId("H5T_NATIVE_HBOOL_g")
            End Get
        End Property

        <DllImport("hdf5.dll", EntryPoint:="H5Tcopy", CallingConvention:=CallingConvention.Cdecl)>
        Public Shared Function copy(type_id As Long) As Long
        End Function

        <DllImport("hdf5.dll", EntryPoint:="H5Tclose", CallingConvention:=CallingConvention.Cdecl)>
        Public Shared Function close(type_id As Long) As Integer
        End Function

        <DllImport("hdf5.dll", EntryPoint:="H5Tset_size", CallingConvention:=CallingConvention.Cdecl)>
        Public Shared Function set_size(type_id As Long, size As IntPtr) As Integer
        End Function

        <DllImport("hdf5.dll", EntryPoint:="H5Tget_size", CallingConvention:=CallingConvention.Cdecl)>
        Public Shared Function get_size(type_id As Long) As IntPtr
        End Function

        <DllImport("hdf5.dll", EntryPoint:="H5Tget_class", CallingConvention:=CallingConvention.Cdecl)>
        Public Shared Function get_class(type_id As Long) As class_t
        End Function

        <DllImport("hdf5.dll", EntryPoint:="H5Tget_sign", CallingConvention:=CallingConvention.Cdecl)>
        Public Shared Function get_sign(type_id As Long) As sign_t
        End Function

        <DllImport("hdf5.dll", EntryPoint:="H5Tis_variable_str", CallingConvention:=CallingConvention.Cdecl)>
        Public Shared Function is_variable_str(type_id As Long) As Integer
        End Function

    End Class

End Namespace

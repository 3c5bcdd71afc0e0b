' Stand-in for HDF.PInvoke's file, group, link, object, identifier, attribute and property-list classes, over the HDF5 1.10 C library.
Namespace HDF.PInvoke

    Public NotInheritable Class H5F

        Public Const ACC_RDONLY As UInteger = 0UI
        Public Const ACC_RDWR As UInteger = 1UI
        Public Const ACC_TRUNC As UInteger = 2UI
        Public Const OBJ_ALL As UInteger = &H1FUI

        Public Enum scope_t
            [GLOBAL] = 1
        End Enum

        <DllImport("hdf5.dll", EntryPoint:="H5Fcreate", CharSet:=CharSet.Ansi, CallingConvention:=CallingConvention.Cdecl)>
        Private Shared Function create_raw(filename As String, flags As UInteger, create_plist As Long, access_plist As Long) As Long
        End Function

        <DllImport("hdf5.dll", EntryPoint:="H5Fopen", CharSet:=CharSet.Ansi, CallingConvention:=CallingConvention.Cdecl)>
        Private Shared Function open_raw(filename As String, flags As UInteger, plist As Long) As Long
        End Function

        ' The callers write Windows paths; off Windows the C library needs slashes.
        Private Shared Function NativePath(filename As String) As String
            Return If(IO.Path.DirectorySeparatorChar = "/"c, filename.Replace("\"c, "/"c), filename)
        End Function

        ''' <summary>
        ''' HDF.PInvoke hands the name straight to H5Fcreate, but here it goes through NativePath
        ''' first, as it does in open. Where the separator is a slash, every backslash is turned
        ''' into a slash, even one meant as part of a file name.
        ''' </summary>
        Public Shared Function create(filename As String, flags As UInteger, Optional create_plist As Long = H5P.DEFAULT, Optional access_plist As Long = H5P.DEFAULT) As Long
            Return create_raw(NativePath(filename), flags, create_plist, access_plist)
        End Function

        Public Shared Function open(filename As String, flags As UInteger, Optional plist As Long = H5P.DEFAULT) As Long
            Return open_raw(NativePath(filename), flags, plist)
        End Function

        <DllImport("hdf5.dll", EntryPoint:="H5Fclose", CallingConvention:=CallingConvention.Cdecl)>
        Public Shared Function close(file_id As Long) As Integer
        End Function

        <DllImport("hdf5.dll", EntryPoint:="H5Fflush", CallingConvention:=CallingConvention.Cdecl)>
        Public Shared Function flush(object_id As Long, scope As scope_t) As Integer
        End Function

        <DllImport("hdf5.dll", EntryPoint:="H5Fget_obj_count", CallingConvention:=CallingConvention.Cdecl)>
        Public Shared Function get_obj_count(file_id As Long, types As UInteger) As IntPtr
        End Function

        <DllImport("hdf5.dll", EntryPoint:="H5Fget_obj_ids", CallingConvention:=CallingConvention.Cdecl)>
        Public Shared Function get_obj_ids(file_id As Long, types As UInteger, max_objs As IntPtr, obj_id_list As IntPtr) As IntPtr
        End Function

    End Class

    Public NotInheritable Class H5G

        ' H5G_info_t of HDF5 1.10.
        Public Structure info_t
            ''' <summary>
            ''' Only nlinks is public. HDF.PInvoke exposes storage_type, max_corder and mounted as
            ''' well; here they only keep the C layout.
            ''' </summary>
            Private storage_type As Integer
            Public nlinks As ULong
            Private max_corder As Long
            Private mounted As Byte
        End Structure

        <DllImport("hdf5.dll", EntryPoint:="H5Gcreate2", CharSet:=CharSet.Ansi, CallingConvention:=CallingConvention.Cdecl)>
        Public Shared Function create(loc_id As Long, name As String, Optional lcpl_id As Long = H5P.DEFAULT, Optional gcpl_id As Long = H5P.DEFAULT, Optional gapl_id As Long = H5P.DEFAULT) As Long
        End Function

        <DllImport("hdf5.dll", EntryPoint:="H5Gopen2", CharSet:=CharSet.Ansi, CallingConvention:=CallingConvention.Cdecl)>
        Public Shared Function open(loc_id As Long, name As String, Optional gapl_id As Long = H5P.DEFAULT) As Long
        End Function

        <DllImport("hdf5.dll", EntryPoint:="H5Gclose", CallingConvention:=CallingConvention.Cdecl)>
        Public Shared Function close(group_id As Long) As Integer
        End Function

        <DllImport("hdf5.dll", EntryPoint:="H5Gget_info", CallingConvention:=CallingConvention.Cdecl)>
        Public Shared Function get_info(loc_id As Long, ByRef ginfo As info_t) As Integer
        End Function

    End Class

    Public NotInheritable Class H5L

        ' H5L_info_t of HDF5 1.10 (the union u is 8 bytes).
        Public Structure info_t
            Private type As Integer
            Private corder_valid As Byte
            Private corder As Long
            Private cset As Integer
            Private u As ULong
        End Structure

        <UnmanagedFunctionPointer(CallingConvention.Cdecl)>
        Public Delegate Function iterate_t(group As Long, name As IntPtr, ByRef info As info_t, op_data As IntPtr) As Integer

        <DllImport("hdf5.dll", EntryPoint:="H5Lexists", CharSet:=CharSet.Ansi, CallingConvention:=CallingConvention.Cdecl)>
        Public Shared Function exists(loc_id As Long, name As String, Optional lapl_id As Long = H5P.DEFAULT) As Integer
        End Function

        <DllImport("hdf5.dll", EntryPoint:="H5Ldelete", CharSet:=CharSet.Ansi, CallingConvention:=CallingConvention.Cdecl)>
        Public Shared Function delete(loc_id As Long, name As String, Optional lapl_id As Long = H5P.DEFAULT) As Integer
        End Function

        <DllImport("hdf5.dll", EntryPoint:="H5Literate", CallingConvention:=CallingConvention.Cdecl)>
        Public Shared Function iterate(grp_id As Long, idx_type As H5.index_t, order As H5.iter_order_t, ByRef idx As ULong, op As iterate_t, op_data As IntPtr) As Integer
        End Function

        <DllImport("hdf5.dll", EntryPoint:="H5Lget_name_by_idx", CharSet:=CharSet.Ansi, CallingConvention:=CallingConvention.Cdecl)>
        Public Shared Function get_name_by_idx(loc_id As Long, group_name As String, idx_type As H5.index_t, order As H5.iter_order_t, n As ULong, name As StringBuilder, size As IntPtr, Optional lapl_id As Long = H5P.DEFAULT) As IntPtr
        End Function

    End Class

    Public NotInheritable Class H5O

        Public Enum type_t
            GROUP = 0
            DATASET = 1
        End Enum

        ' H5O_info_t of HDF5 1.10 on 64-bit Linux (unsigned long fileno is 8 bytes), 160 bytes.
        Public Structure info_t
            ''' <summary>
            ''' Only type can be read. The other fields, public in HDF.PInvoke's H5O_info_t, are
            ''' private here and serve only to place type and to give the size the library writes
            ''' into.
            ''' </summary>
            Private fileno As ULong
            Private addr As ULong
            Public type As type_t
            Private rc As UInteger
            Private atime, mtime, ctime, btime As Long
            Private num_attrs As ULong
            Private hdr_version, hdr_nmesgs, hdr_nchunks, hdr_flags As UInteger
            Private space_total, space_meta, space_mesg, space_free As ULong
            Private mesg_present, mesg_shared As ULong
            Private obj_index_size, obj_heap_size, attr_index_size, attr_heap_size As ULong
        End Structure

        <DllImport("hdf5.dll", EntryPoint:="H5Ocopy", CharSet:=CharSet.Ansi, CallingConvention:=CallingConvention.Cdecl)>
        Public Shared Function copy(src_loc_id As Long, src_name As String, dst_loc_id As Long, dst_name As String, Optional ocpypl_id As Long = H5P.DEFAULT, Optional lcpl_id As Long = H5P.DEFAULT) As Integer
        End Function

        <DllImport("hdf5.dll", EntryPoint:="H5Oget_info_by_name", CharSet:=CharSet.Ansi, CallingConvention:=CallingConvention.Cdecl)>
        Public Shared Function get_info_by_name(loc_id As Long, name As String, ByRef oinfo As info_t, Optional lapl_id As Long = H5P.DEFAULT) As Integer
        End Function

    End Class

    Public NotInheritable Class H5I

        ''' <summary>
        ''' FILE (1) has no member here, although H5Iget_type returns it for a file id, and the
        ''' library's error value H5I_BADID (-1) is missing too.
        ''' </summary>
        Public Enum type_t
            GROUP = 2
            DATATYPE = 3
            DATASPACE = 4
            DATASET = 5
            ATTR = 6
        End Enum

        <DllImport("hdf5.dll", EntryPoint:="H5Iget_type", CallingConvention:=CallingConvention.Cdecl)>
        Public Shared Function get_type(obj_id As Long) As type_t
        End Function

    End Class

    Public NotInheritable Class H5A

        <DllImport("hdf5.dll", EntryPoint:="H5Aclose", CallingConvention:=CallingConvention.Cdecl)>
        Public Shared Function close(attr_id As Long) As Integer
        End Function

    End Class

    Public NotInheritable Class H5P

        Public Const [DEFAULT] As Long = 0

    End Class

End Namespace

' Reads values out of HDF5 datasets and turns them into .NET integers, singles, strings, colours
' and 2D Single grids, mostly through the HDF.PInvoke binding. Most readers follow one pattern:
' open the dataset by path, query its dataspace and element size, read the whole dataset into a
' pinned byte array, decode the needed bytes, then free the pin. The export routines stream one
' pattern image per map pixel into an already open file number with FilePut, while the header
' readers and the format probe use PureHDF, which needs the LZF filter registered before
' compressed datasets are read. Pixel counts and byte depth for the export come partly from the
' shared lo_EBSD object.
Imports HDF.PInvoke
Imports System.IO
Imports System.Runtime.InteropServices
Imports PureHDF 'for the oina
Imports PureHDF.Filters
Imports PureHDF.Selections 'for hyperslap
Imports PureHDF.VOL.Native 'for nativefile


Module Public_Function_H5Pinvoke
    ''' <summary>
    ''' Reads the whole dataset but returns only its first four bytes decoded by BitConverter as an
    ''' Int32, so for an array dataset the result is the first element.
    ''' </summary>
    Public Function H5Pinvoke_va_chercher_un_integer(fileId As Int64, lechemin As String) As Integer

        Dim rd_array_data As Int64 = H5D.open(fileId, lechemin) 'Open the array dataset
        Dim rd_array_space As Int64 = H5D.get_space(rd_array_data)
        Dim rd_array_type As Int64 = H5D.get_type(rd_array_data)
        Dim ndims As Integer = H5S.get_simple_extent_ndims(rd_array_space)

        ' For a scalar dataset ndims is 0, so dims(-1) gives an empty array, the loop below does
        ' not run and Nbelement stays 1.
        Dim dims(ndims - 1) As UInt64
        Dim maxdims(ndims - 1) As UInt64
        H5S.get_simple_extent_dims(rd_array_space, dims, maxdims)
        Dim typesize As IntPtr = H5T.get_size(rd_array_type)
        Dim typsz As Integer = CInt(typesize)

        Dim Nbelement As Integer = 1
        ' The element count is the product of all extents, e.g. dims {2, 3} gives 6, and times
        ' typsz gives the byte length of the read buffer.
        For i As Integer = 0 To dims.Length - 1
            Nbelement = Nbelement * dims(i)
        Next
        ' Pinning stops the garbage collector from moving the array while the native read writes
        ' to its address; the handle must be freed afterwards or the array stays pinned.
        Dim hnd As GCHandle = GCHandle.Alloc(New Byte(Nbelement * typsz) {}, GCHandleType.Pinned)
        ' The three zeros select the whole dataset in memory and in the file with default transfer
        ' properties, so the buffer must hold every element.
        H5D.read(rd_array_data, rd_array_type, 0, 0, 0, hnd.AddrOfPinnedObject) 'get the data
        Dim num_rd As Integer = BitConverter.ToInt32(hnd.Target, 0)
        hnd.Free() 'free the gc handle

        Return num_rd

    End Function
    ''' <summary>
    ''' Same read as the plain integer reader, except that a failed open (id -1) returns 0 at once,
    ''' so a missing dataset and a stored 0 look the same to the caller.
    ''' </summary>
    Public Function H5Pinvoke_va_chercher_un_integer_spacegroup(fileId As Int64, lechemin As String) As Integer

        Dim num_rd As Integer

        Dim rd_array_data As Int64 = H5D.open(fileId, lechemin) 'Open the array dataset
        If rd_array_data = -1 Then
            Return 0
        End If
        Dim rd_array_space As Int64 = H5D.get_space(rd_array_data)
        Dim rd_array_type As Int64 = H5D.get_type(rd_array_data)
        Dim ndims As Integer = H5S.get_simple_extent_ndims(rd_array_space)

        Dim dims(ndims - 1) As UInt64
        Dim maxdims(ndims - 1) As UInt64
        H5S.get_simple_extent_dims(rd_array_space, dims, maxdims)
        Dim typesize As IntPtr = H5T.get_size(rd_array_type)
        Dim typsz As Integer = CInt(typesize)

        Dim Nbelement As Integer = 1
        For i As Integer = 0 To dims.Length - 1
            Nbelement = Nbelement * dims(i)
        Next
        Dim hnd As GCHandle = GCHandle.Alloc(New Byte(Nbelement * typsz) {}, GCHandleType.Pinned)
        H5D.read(rd_array_data, rd_array_type, 0, 0, 0, hnd.AddrOfPinnedObject) 'get the data
        num_rd = BitConverter.ToInt32(hnd.Target, 0)
        hnd.Free() 'free the gc handle

        Return num_rd

    End Function
    ''' <summary>
    ''' Returns only the first byte of the dataset widened to Integer, so a one-byte flag comes back
    ''' as its stored value such as 0 or 1; for wider types only the first byte in memory is kept.
    ''' </summary>
    Public Function H5Pinvoke_va_chercher_un_pseudo_boolean(fileId As Int64, lechemin As String) As Integer

        Dim rd_array_data As Int64 = H5D.open(fileId, lechemin) 'Open the array dataset
        Dim rd_array_space As Int64 = H5D.get_space(rd_array_data)
        Dim rd_array_type As Int64 = H5D.get_type(rd_array_data)
        Dim ndims As Integer = H5S.get_simple_extent_ndims(rd_array_space)

        Dim dims(ndims - 1) As UInt64
        Dim maxdims(ndims - 1) As UInt64
        H5S.get_simple_extent_dims(rd_array_space, dims, maxdims)
        Dim typesize As IntPtr = H5T.get_size(rd_array_type)
        Dim typsz As Integer = CInt(typesize)

        Dim Nbelement As Integer = 1
        For i As Integer = 0 To dims.Length - 1
            Nbelement = Nbelement * dims(i)
        Next
        Dim hnd As GCHandle = GCHandle.Alloc(New Byte(Nbelement * typsz) {}, GCHandleType.Pinned)
        H5D.read(rd_array_data, rd_array_type, 0, 0, 0, hnd.AddrOfPinnedObject) 'get the data
        ' hnd.Target is the byte array typed as Object, so this index is resolved late-bound and
        ' yields a Byte.
        Dim num_rd As Integer = hnd.Target(0)
        hnd.Free() 'free the gc handle

        Return num_rd

    End Function
    ''' <summary>
    ''' Returns the first four bytes of the dataset decoded as a Single, i.e. the first element of a
    ''' float dataset.
    ''' </summary>
    Public Function H5Pinvoke_va_chercher_un_single(fileId As Int64, lechemin As String) As Single

        Dim rd_array_data As Int64 = H5D.open(fileId, lechemin) 'Open the array dataset
        Dim rd_array_space As Int64 = H5D.get_space(rd_array_data)
        Dim rd_array_type As Int64 = H5D.get_type(rd_array_data)
        Dim ndims As Integer = H5S.get_simple_extent_ndims(rd_array_space)

        Dim dims(ndims - 1) As UInt64
        Dim maxdims(ndims - 1) As UInt64
        H5S.get_simple_extent_dims(rd_array_space, dims, maxdims)
        Dim typesize As IntPtr = H5T.get_size(rd_array_type)
        Dim typsz As Integer = CInt(typesize)

        Dim Nbelement As Integer = 1
        For i As Integer = 0 To dims.Length - 1
            Nbelement = Nbelement * dims(i)
        Next
        Dim hnd As GCHandle = GCHandle.Alloc(New Byte(Nbelement * typsz) {}, GCHandleType.Pinned)
        H5D.read(rd_array_data, rd_array_type, 0, 0, 0, hnd.AddrOfPinnedObject) 'get the data
        Dim num_rd As Single = BitConverter.ToSingle(hnd.Target, 0)
        hnd.Free() 'free the gc handle

        Return num_rd

    End Function
    ''' <summary>
    ''' Picks element lindice out of a packed array of four-byte floats, whatever typsz reports.
    ''' </summary>
    Public Function H5Pinvoke_va_chercher_un_single_dans_un_tableau_en_colonne(fileId As Int64, lechemin As String, lindice As Integer) As Single

        Dim rd_array_data As Int64 = H5D.open(fileId, lechemin) 'Open the array dataset
        Dim rd_array_space As Int64 = H5D.get_space(rd_array_data)
        Dim rd_array_type As Int64 = H5D.get_type(rd_array_data)
        Dim ndims As Integer = H5S.get_simple_extent_ndims(rd_array_space)

        Dim dims(ndims - 1) As UInt64
        Dim maxdims(ndims - 1) As UInt64
        H5S.get_simple_extent_dims(rd_array_space, dims, maxdims)
        Dim typesize As IntPtr = H5T.get_size(rd_array_type)
        Dim typsz As Integer = CInt(typesize)

        Dim Nbelement As Integer = 1
        For i As Integer = 0 To dims.Length - 1
            Nbelement = Nbelement * dims(i)
        Next
        Dim hnd As GCHandle = GCHandle.Alloc(New Byte(Nbelement * typsz) {}, GCHandleType.Pinned)
        H5D.read(rd_array_data, rd_array_type, 0, 0, 0, hnd.AddrOfPinnedObject) 'get the data
        ' Element lindice sits at bytes 4*lindice to 4*lindice+3, e.g. lindice 2 copies bytes 8 to
        ' 11 into this four-byte buffer before decoding.
        Dim tablecxt(3) As Byte
        For i As Integer = 0 To 3
            tablecxt(i) = hnd.Target(i + 4 * lindice)
        Next
        Dim num_rd As Single = BitConverter.ToSingle(tablecxt, 0)
        hnd.Free() 'free the gc handle

        Return num_rd

    End Function
    ''' <summary>
    ''' Fills an Xsize by Ysize Single grid from a flat dataset, taking one byte per element from
    ''' the buffer and widening it to Single.
    ''' </summary>
    Public Function H5Pinvoke_tableau_1D_Integer_To_Tableau_2D_single(fileId As Int64, lechemin As String, Xsize As Integer, Ysize As Integer) As Array

        Dim num_rd(Xsize - 1, Ysize - 1) As Single
        Dim rd_array_data As Int64 = H5D.open(fileId, lechemin) 'get pole scatter
        Dim rd_array_space As Int64 = H5D.get_space(rd_array_data)
        Dim rd_array_type As Int64 = H5D.get_type(rd_array_data)
        Dim ndims As Integer = H5S.get_simple_extent_ndims(rd_array_space)

        Dim dims(ndims - 1) As UInt64
        Dim maxdims(ndims - 1) As UInt64
        H5S.get_simple_extent_dims(rd_array_space, dims, maxdims)
        Dim typesize As IntPtr = H5T.get_size(rd_array_type)
        Dim typsz As Integer = CInt(typesize)

        Dim Nbelement As Integer = 1
        For i As Integer = 0 To dims.Length - 1
            Nbelement = Nbelement * dims(i)
        Next
        Dim hnd As GCHandle = GCHandle.Alloc(New Byte(Nbelement * typsz) {}, GCHandleType.Pinned)
        H5D.read(rd_array_data, rd_array_type, 0, 0, 0, hnd.AddrOfPinnedObject) 'I get all the values (may be very slow)

        ' Each run of Xsize consecutive values becomes column i, with j mirrored: flat index
        ' i*Xsize+j goes to (Xsize-j-1, i); with Xsize 3, index 0 lands at (2,0), index 2 at (0,0)
        ' and index 3 at (2,1).
        Dim tablecxt As Integer = 0
        For i As Integer = 0 To Ysize - 1
            For j As Integer = 0 To Xsize - 1
                tablecxt = i * Xsize + j
                num_rd(Xsize - j - 1, i) = hnd.Target(tablecxt)
            Next j
        Next i

        hnd.Free()
        Return num_rd

    End Function
    ''' <summary>
    ''' Fills an Xsize by Ysize Single grid from a flat array of four-byte floats without mirroring.
    ''' </summary>
    Public Function H5Pinvoke_tableau_1D_Single_To_Tableau_2D_single(fileId As Int64, lechemin As String, Xsize As Integer, Ysize As Integer) As Array

        Dim num_rd(Xsize - 1, Ysize - 1) As Single
        Dim rd_array_data As Int64 = H5D.open(fileId, lechemin) 'get pole scatter
        Dim rd_array_space As Int64 = H5D.get_space(rd_array_data)
        Dim rd_array_type As Int64 = H5D.get_type(rd_array_data)
        Dim ndims As Integer = H5S.get_simple_extent_ndims(rd_array_space)

        Dim dims(ndims - 1) As UInt64
        Dim maxdims(ndims - 1) As UInt64
        H5S.get_simple_extent_dims(rd_array_space, dims, maxdims)
        Dim typesize As IntPtr = H5T.get_size(rd_array_type)
        Dim typsz As Integer = CInt(typesize)

        Dim Nbelement As Integer = 1
        For i As Integer = 0 To dims.Length - 1
            Nbelement = Nbelement * dims(i)
        Next
        Dim hnd As GCHandle = GCHandle.Alloc(New Byte(Nbelement * typsz) {}, GCHandleType.Pinned)
        H5D.read(rd_array_data, rd_array_type, 0, 0, 0, hnd.AddrOfPinnedObject) 'I get all the values (may be very slow)

        Dim tablecxt(3) As Byte
        Dim tablecxt1 As Integer = 0
        For i As Integer = 0 To Ysize - 1
            For j As Integer = 0 To Xsize - 1
                ' Element (j, i) starts at byte (i*Xsize+j)*4, e.g. Xsize 10, j 3, i 2 reads bytes
                ' 92 to 95.
                tablecxt1 = (i * Xsize + j) * 4
                For k As Integer = 0 To 3
                    tablecxt(k) = hnd.Target(k + tablecxt1)
                Next k
                num_rd(j, i) = BitConverter.ToSingle(tablecxt, 0)
            Next j
        Next i

        hnd.Free()
        Return num_rd

    End Function
    ''' <summary>
    ''' Reads one component of a dataset that stores three four-byte floats per cell, selected by
    ''' lindice (0 to 2), into an Xsize by Ysize grid.
    ''' </summary>
    Public Function H5Pinvoke_tableau_1D_single_en_colonne_To_Tableau_2D_single(fileId As Int64, lechemin As String, lindice As Integer, Xsize As Integer, Ysize As Integer) As Array

        Dim num_rd(Xsize - 1, Ysize - 1) As Single
        Dim rd_array_data As Int64 = H5D.open(fileId, lechemin) 'get pole scatter
        Dim rd_array_space As Int64 = H5D.get_space(rd_array_data)
        Dim rd_array_type As Int64 = H5D.get_type(rd_array_data)
        Dim ndims As Integer = H5S.get_simple_extent_ndims(rd_array_space)

        Dim dims(ndims - 1) As UInt64
        Dim maxdims(ndims - 1) As UInt64
        H5S.get_simple_extent_dims(rd_array_space, dims, maxdims)
        Dim typesize As IntPtr = H5T.get_size(rd_array_type)
        Dim typsz As Integer = CInt(typesize)

        Dim Nbelement As Integer = 1
        For i As Integer = 0 To dims.Length - 1
            Nbelement = Nbelement * dims(i)
        Next
        Dim hnd As GCHandle = GCHandle.Alloc(New Byte(Nbelement * typsz) {}, GCHandleType.Pinned)
        H5D.read(rd_array_data, rd_array_type, 0, 0, 0, hnd.AddrOfPinnedObject) 'I get all the values (may be very slow)

        Dim tablecxt(3) As Byte
        Dim tablecxt1 As Integer
        For i As Integer = 0 To Ysize - 1
            For j As Integer = 0 To Xsize - 1
                ' Each cell takes 12 bytes and the component adds 4*lindice, e.g. Xsize 4, j 1, i
                ' 2, lindice 2 gives (2*4+1)*12+8 = 116, so bytes 116 to 119.
                tablecxt1 = (i * Xsize + j) * 3 * 4 + 4 * lindice
                For k As Integer = 0 To 3
                    tablecxt(k) = hnd.Target(k + tablecxt1)
                Next k
                num_rd(j, i) = BitConverter.ToSingle(tablecxt, 0)
            Next j
        Next i

        hnd.Free()
        Return num_rd

    End Function
    Public Function UnicodeStringToBytes(ByVal str As String) As Byte()
        Return System.Text.Encoding.UTF8.GetBytes(str)
    End Function

    ''' <summary>
    ''' Returns "" when the read fails; otherwise the string is decoded in one of two ways depending
    ''' on whether the stored type is variable-length.
    ''' </summary>
    Public Function H5Pinvoke_va_chercher_un_string(fileId As Int64, lechemin As String) As String
        Dim mypathe As String = ""
        Dim lid As Int64 = H5D.open(fileId, lechemin)
        Dim space As Int64 = H5D.get_space(lid)
        Dim [type] As Int64 = H5D.get_type(lid)
        Dim buffer As IntPtr
        ' The buffer is sized to the type: for a variable-length string that is one pointer, for a
        ' fixed-length string the full character count.
        buffer = System.Runtime.InteropServices.Marshal.AllocHGlobal(H5T.get_size([type]))
        Dim Ret = H5D.read(lid, [type], H5S.ALL, H5S.ALL, H5P.DEFAULT, buffer)
        If Not Ret < 0 Then
            If H5T.is_variable_str([type]) > 0 Then
                ' For variable-length strings the buffer holds a pointer to a C string allocated
                ' by the library; it is dereferenced and decoded first, then vlen_reclaim releases
                ' that memory before the buffer itself is freed.
                mypathe = System.Runtime.InteropServices.Marshal.PtrToStringAnsi(System.Runtime.InteropServices.Marshal.ReadIntPtr(buffer))
                H5D.vlen_reclaim([type], space, H5P.DEFAULT, buffer)
            Else
                ' Fixed-length strings are padded; cutting at the first NUL turns a stored "abc"
                ' followed by zero bytes into "abc".
                mypathe = System.Runtime.InteropServices.Marshal.PtrToStringAnsi(buffer, CInt(H5T.get_size([type])))
                Dim fin As Integer = mypathe.IndexOf(ChrW(0))
                If fin >= 0 Then mypathe = mypathe.Substring(0, fin)
            End If
        End If
        System.Runtime.InteropServices.Marshal.FreeHGlobal(buffer)
        Return mypathe
    End Function
    ''' <summary>
    ''' Builds an opaque colour from the first three bytes of the dataset as red, green and blue,
    ''' with alpha fixed at 255.
    ''' </summary>
    Public Function H5Pinvoke_va_chercher_une_couleur(fileId As Int64, lechemin As String) As System.Drawing.Color
        Dim rd_array_data As Int64 = H5D.open(fileId, lechemin) 'Open the array dataset
        Dim rd_array_space As Int64 = H5D.get_space(rd_array_data)
        Dim rd_array_type As Int64 = H5D.get_type(rd_array_data)
        Dim ndims As Integer = H5S.get_simple_extent_ndims(rd_array_space)

        Dim dims(ndims - 1) As UInt64
        Dim maxdims(ndims - 1) As UInt64
        H5S.get_simple_extent_dims(rd_array_space, dims, maxdims)
        Dim typesize As IntPtr = H5T.get_size(rd_array_type)
        Dim typsz As Integer = CInt(typesize)

        Dim Nbelement As Integer = 1
        For i As Integer = 0 To dims.Length - 1
            Nbelement = Nbelement * dims(i)
        Next
        Dim hnd As GCHandle = GCHandle.Alloc(New Byte(Nbelement * typsz) {}, GCHandleType.Pinned)
        H5D.read(rd_array_data, rd_array_type, 0, 0, 0, hnd.AddrOfPinnedObject) 'get the data
        Dim num_rd As System.Drawing.Color = System.Drawing.Color.FromArgb(255, hnd.Target(0), hnd.Target(1), hnd.Target(2))
        hnd.Free() 'free the gc handle

        Return num_rd
    End Function
    ''' <summary>
    ''' Fills the pattern header fields from the group named by lo_EBSD.Project_File; each field is
    ''' read in its own Try so a missing dataset leaves that field at its default and does not stop
    ''' the others.
    ''' </summary>
    Public Function Img___Read_HDF5(lefichier As String) As MOD_Image.H5_entete
        Img___Read_HDF5 = Nothing
        Dim fid As Int64 = HDF5Compat.H5FOpenUTF8(lefichier, 1UL, 0L) 'Open the file and grab the file id
        Dim tmp_large_entete As New EBSD 'just for having access to the file_id
        Try : Img___Read_HDF5.NX_kiku = TORVATRO_HDF5.hdf5_read_integer_H5T_NATIVE_INT(fid, "/" & lo_EBSD.Project_File & "/EBSD/Header/PatternHeight") : Catch ex As Exception : End Try
        Try : Img___Read_HDF5.NY_kiku = TORVATRO_HDF5.hdf5_read_integer_H5T_NATIVE_INT(fid, "/" & lo_EBSD.Project_File & "/EBSD/Header/PatternWidth") : Catch ex As Exception : End Try
        Try : Img___Read_HDF5.pix_oct = TORVATRO_HDF5.hdf5_read_integer_H5T_NATIVE_INT(fid, "/" & lo_EBSD.Project_File & "/EBSD/Header/PixelByteCount") : Catch ex As Exception : End Try 'different for unprocessed
        ' Closes the file id together with any objects still open on it, including datasets left
        ' open by the reads above.
        H5_function_viewer.H5_CloseAllObjects(fid)
    End Function
    ''' <summary>
    ''' Reads the pattern size and map cell counts from the H5OINA header with PureHDF; the LZF
    ''' filter must be registered before any compressed dataset is read.
    ''' </summary>
    Public Function Img___Read_H5oina(lefichier As String) As MOD_Image.H5_entete

        H5Filter.Register(New LzfFilter())

        Dim file As NativeFile = H5File.OpenRead(lefichier)
        Try
        Img___Read_H5oina.NX_kiku = file.Dataset("/1/EBSD/Header/Pattern Width").Read(Of Integer)()
        Img___Read_H5oina.NY_kiku = file.Dataset("/1/EBSD/Header/Pattern Height").Read(Of Integer)()
        ' números de px en X, Y
        Dim NX As Integer = file.Dataset("1/EBSD/Header/X Cells").Read(Of Integer)()
        Dim NY As Integer = file.Dataset("1/EBSD/Header/Y Cells").Read(Of Integer)()
        ' The pattern count is set only when the file's cell counts match the map already loaded
        ' in lo_EBSD, e.g. 100 by 80 cells gives 8000; any mismatch gives 0 so callers can reject
        ' the file.
        If Not (lo_EBSD.NbpixX = NX) Or Not (lo_EBSD.NbpixY = NY) Then
            Img___Read_H5oina.Nb_kiku = 0
        Else
            Img___Read_H5oina.Nb_kiku = NY * NX
        End If
        Finally
        ' Runs even when a header read throws, so the file is closed while the exception still
        ' reaches the caller.
        file.Dispose()
        file = Nothing
        End Try
    End Function
    ''' <summary>
    ''' Probes which pattern dataset the file holds by reading one pattern-sized hyperslab: 2 means
    ''' 16-bit unprocessed patterns, 1 means 8-bit processed patterns, -1 means neither could be
    ''' read.
    ''' </summary>
    Public Function H5OINA_check_unprocessed(lefichier As String, kiku_W As Integer, kiku_H As Integer) As Integer

        H5Filter.Register(New LzfFilter())

        Dim file As NativeFile = H5File.OpenRead(lefichier)

        Dim avgstartRead(2) As UInt64
        ' The selection starts at the origin and spans one pattern of kiku_H rows by kiku_W
        ' columns along the last two axes.
        Dim avgstrideLength() As UInt64 = {1, CULng(kiku_H), CULng(kiku_W)}
        Dim hyperslab_selection As New HyperslabSelection(3, avgstartRead, avgstrideLength)

        Try
            file.Dataset("/1/EBSD/Data/Unprocessed Patterns").Read(Of Short())(hyperslab_selection)
            Return 2
        Catch ex As Exception
            Try
                file.Dataset("/1/EBSD/Data/Processed Patterns").Read(Of Byte())(hyperslab_selection)
                Return 1
            Catch ex2 As Exception
                Return -1
            End Try
        Finally
            ' Runs after either Return or the final Catch, so the file is disposed on every
            ' outcome.
            file.Dispose()
        End Try
    End Function
    ''' <summary>
    ''' Exports every pattern of an H5OINA file to the open file number fileidWrite, choosing the
    ''' 8-bit processed or 16-bit unprocessed dataset from kiku_pixoct.
    ''' </summary>
    Public Sub read_H5oina_kiku(fileidWrite As Integer, Map_NbPixX As Integer, Map_NbPixY As Integer, kiku_W As Integer, kiku_H As Integer, kiku_pixoct As Integer, lefichier As String)


        H5.open()

        Dim fileId As Int64 = H5F.open(lefichier, 0, 0) 'Open the file and grab the file id
        Dim v_dataset_path As String = ""
        If kiku_pixoct = 1 Then
            v_dataset_path = "1/EBSD/Data/Processed Patterns"
        Else
            v_dataset_path = "1/EBSD/Data/Unprocessed Patterns"
        End If
        Dim rd_array_data As Int64 = H5D.open(fileId, v_dataset_path)
        Dim rd_array_space As Int64 = H5D.get_space(rd_array_data)
        Dim rd_array_type As Int64 = H5D.get_type(rd_array_data)
        Dim ndims As Integer = H5S.get_simple_extent_ndims(rd_array_space)

        Dim dims(ndims - 1) As UInt64
        Dim maxdims(ndims - 1) As UInt64
        H5S.get_simple_extent_dims(rd_array_space, dims, maxdims)
        Dim typesize As IntPtr = H5T.get_size(rd_array_type)
        Dim typsz As Integer = CInt(typesize)

        Dim Nbelement As Integer = 1
        For i As Integer = 0 To dims.Length - 1
            Nbelement = Nbelement * dims(i)
        Next

        'selection 
        Dim hdfStart(ndims - 1) As UInt64
        Dim hdfCount(ndims - 1) As UInt64

        hdfCount(0) = 1
        hdfCount(1) = CUInt(kiku_H)
        hdfCount(2) = CUInt(kiku_W)

        Dim hdfError As Int64

        hdfError = H5S.select_hyperslab(rd_array_space, H5S.seloper_t.SET, hdfStart, Nothing, hdfCount, Nothing)

        ' The whole dataset is read into one pinned buffer, so memory use grows with the full
        ' pattern stack.
        Dim hnd As GCHandle = GCHandle.Alloc(New Byte(Nbelement * typsz) {}, GCHandleType.Pinned)
        H5D.read(rd_array_data, rd_array_type, 0, 0, 0, hnd.AddrOfPinnedObject)
        H5.close()

        Dim hdfPointer As Int32
        Dim img_data As New Image_LaGrosseDonneeDImage 'get patterns

        ' This branch tests lo_EBSD.KIKU_pixoct rather than the kiku_pixoct argument used to
        ' choose the dataset, and lo_EBSD.nbpix sets how many patterns are written.
        If (lo_EBSD.KIKU_pixoct) = 1 Then

            ReDim img_data.data_Byte(kiku_W - 1, kiku_H - 1)

            ' hdfPointer is never reset between patterns, so pattern k starts at byte
            ' k*kiku_W*kiku_H, and within a pattern x runs fastest.
            hdfPointer = -1
            For k = 0 To lo_EBSD.nbpix - 1
                For ky = 0 To kiku_H - 1
                    For kx = 0 To kiku_W - 1
                        hdfPointer = hdfPointer + 1
                        img_data.data_Byte(kx, ky) = hnd.Target(hdfPointer)
                    Next kx
                Next ky
                FilePut(fileidWrite, img_data.data_Byte)
            Next k
        Else

            ' For two-byte pixels the raw byte pairs are copied unchanged into tableu_patt and
            ' written as-is, without decoding them to numbers.
            ReDim img_data.data_SNG(kiku_W - 1, kiku_H - 1)
            Dim tableu_patt(2 * kiku_W * kiku_H - 1) As Byte
            Dim hdfPointerI, hdfPointerT As Integer
            hdfPointerI = -2
            hdfPointerT = -2
            For k = 0 To lo_EBSD.nbpix - 1
                ' The output index restarts for each pattern while the input index runs on, e.g.
                ' with kiku_W 4 and kiku_H 2 each pattern is 16 bytes and the second starts at
                ' input byte 16.
                hdfPointerT = -2
                For ky = 0 To kiku_H * kiku_W - 1
                    hdfPointerT = hdfPointerT + 2
                    hdfPointerI = hdfPointerI + 2
                    tableu_patt(hdfPointerT) = hnd.Target(hdfPointerI)
                    tableu_patt(hdfPointerT + 1) = hnd.Target(hdfPointerI + 1)
                Next ky
                FilePut(fileidWrite, tableu_patt)
            Next k
        End If
        hnd.Free()


    End Sub

    ''' <summary>
    ''' For each map pixel, reads one raw pattern slice, converts it to the requested byte depth and
    ''' appends it to the open file number fileidWrite in pixel order.
    ''' </summary>
    Public Sub read_patterns_hdf5(fileidWrite As Integer, Map_NbPixX As Integer, Map_NbPixY As Integer, kiku_W As Integer, kiku_H As Integer, kiku_pixoct As Integer, lefichier As String)
        Dim fid As Int64 = HDF5Compat.H5FOpenUTF8(lefichier, 1UL, 0L) ' Open the file and grab the file id
        Dim test As Integer = 0
        ' The length of the X SAMPLE dataset bounds how many slices are read; if that read throws,
        ' test stays 0.
        Try : test = TORVATRO_HDF5.hdf5_read_sizearray(fid, "/" & lo_EBSD.Project_File & "/EBSD/Data/X SAMPLE") : Catch ex As Exception : End Try
        Dim ikiku As Integer
        Dim intensity(,) As Single
        For ikiku = 0 To Map_NbPixX * Map_NbPixY - 1
            active_PGB(ikiku, Map_NbPixX * Map_NbPixY - 1, 0, 0)
            ' For indices at or beyond test, intensity keeps the last slice read, so that slice is
            ' converted and written again.
            If ikiku < test Then
                intensity = TORVATRO_HDF5.LireSliceHyperslab(fid, "/" & lo_EBSD.Project_File & "/EBSD/Data/RawPatterns", ikiku)
            End If
            Dim data_byte() As Byte = Pattern___Convert_Sng2D_to_Xbits(intensity, kiku_W, kiku_H, kiku_pixoct)
            FilePut(fileidWrite, data_byte)


        Next ikiku

        h5_function_viewer.H5_CloseAllObjects(fid)
    End Sub
End Module

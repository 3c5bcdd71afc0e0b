' Reads and writes HDF5 datasets through HDF.PInvoke, handing back plain .NET arrays, strings or
' bitmaps. Each reader opens a dataset by name under fileId, takes its rank and dimensions from
' the dataspace, and allocates a managed array of matching shape. It pins that array with a
' GCHandle so the native read can fill it, then frees the pin and closes the dataspace and dataset
' handles. A dataset that fails to open gives a sentinel ({999}, {{999}}, {{0}} or Nothing), while
' most later failures throw. Each writer creates one new dataset inside the group legroupId and
' writes a single value or array from a pinned buffer.
Imports System.IO
Imports HDF.PInvoke
Imports System.Text
Imports System.Drawing
Imports System.Runtime.InteropServices
Imports System.Runtime.InteropServices.Marshal
Partial Module TORVATRO_HDF5

    ''' <summary>
    ''' Reads fixed-length strings: every element takes exactly dataSize bytes in one contiguous
    ''' buffer, which is cut into slices and decoded as ASCII. Nested Try/Finally blocks close the
    ''' dataspace, then the dataset, then call H5_CloseAllObjects(fileId) on every exit, and any
    ''' exception still reaches the caller.
    ''' </summary>
    Public Function hdf5_read_string_H5T_STRING_1Darray(ByRef fileId As Long, datasetname As String) As String()
        Dim chaineduretour() As String
        Try
            Dim datasetId As Long = H5D.open(fileId, datasetname)
            If datasetId < 0 Then
                Throw New Exception("Erreur lors de l'ouverture du dataset.")
            End If

            Try
                Dim datatype As Long = H5D.get_type(datasetId)
                If datatype < 0 Then
                    Throw New Exception("Erreur lors de l'obtention du type de données.")
                End If

                ' The file's own string type gives the per-element byte width, and the same type
                ' is passed to H5D.read as the memory type, so no conversion happens.
                Dim dataSize As Integer = H5T.get_size(datatype).ToInt32()

                Dim dataspace As Long = H5D.get_space(datasetId)
                If dataspace < 0 Then
                    Throw New Exception("Erreur lors de l'obtention de l'espace de données.")
                End If

                Try
                    ' Total point count of the dataspace, so a 2×3 string dataset is read as 6
                    ' strings in row-major order.
                    Dim numElements As Integer = CInt(H5S.get_simple_extent_npoints(dataspace))

                    ' Calculer la taille totale du buffer
                    Dim totalSize As Integer = numElements * dataSize
                    ' Three strings of width 8 need a 24-byte buffer (indices 0..23); a
                    ' zero-element dataset gives an array with upper bound -1, i.e. empty.
                    Dim rdata_6(totalSize - 1) As Byte

                    ' Allouer un buffer pour recevoir les données brutes
                    Dim handle As GCHandle = GCHandle.Alloc(rdata_6, GCHandleType.Pinned)
                    ' Memory and file selections 0 (all) make H5D.read copy every element straight
                    ' into the pinned buffer.
                    Try
                        Dim buffer As IntPtr = handle.AddrOfPinnedObject()

                        ' Lecture des données
                        Dim status As Integer = H5D.read(datasetId, datatype, 0, 0, 0, buffer)
                        If status < 0 Then
                            Throw New Exception("Erreur lors de la lecture des données.")
                        End If
                    Finally
                        ' The pin is released whether or not the read succeeded; the bytes stay in
                        ' rdata_6 for decoding below.
                        handle.Free()
                    End Try

                    Dim retasString(0 To numElements - 1) As String
                    For i As Integer = 0 To numElements - 1
                        ' With width 8, element 2 starts at byte 16 and takes bytes 16..23.
                        Dim start As Integer = i * dataSize
                        ' Extraire les octets pour chaque chaîne
                        Dim strBytes() As Byte = rdata_6.Skip(start).Take(dataSize).ToArray()
                        ' Convertir en string en utilisant l'encodage ASCII
                        retasString(i) = System.Text.Encoding.ASCII.GetString(strBytes).TrimEnd(Chr(&H0)) ' Enlever les caractères nuls de fin
                    Next

                    ' Only reached when every step above succeeded; on failure an exception leaves
                    ' before any value is returned.
                    chaineduretour = retasString
                Finally
                    H5S.close(dataspace)
                End Try
            Finally
                H5D.close(datasetId)
            End Try
        Finally
            ' Runs last on every path, after the dataspace and dataset handles have already been
            ' closed.
            H5_CloseAllObjects(fileId)
        End Try

        Return chaineduretour
    End Function
    ''' <summary>
    ''' Reads a 1-D 64-bit integer dataset into a Long array of dims(0) elements.
    ''' </summary>
    Public Function hdf5_read_long_H5T_NATIVE_INT64_1Darray(ByRef fileId As Long, datasetname As String) As Long()
        Dim datasetId As Long
        datasetId = H5D.open(fileId, datasetname)
        ' A one-element array holding 999 is the open-failure result, which a caller cannot tell
        ' apart from a dataset whose only value is 999.
        If datasetId < 0 Then Return {999}
        Dim fSpace As Long
        fSpace = H5D.get_space(datasetId)
        Dim ndims As Integer
        ndims = H5S.get_simple_extent_ndims(fSpace)
        ' Sized from the reported rank, so dims(0) is the first (here the only expected)
        ' dimension.
        Dim dims(ndims - 1) As UInt64
        H5S.get_simple_extent_dims(fSpace, dims, Nothing)
        Dim rdata(CInt(dims(0)) - 1) As Int64
        ' Guards the pinned buffer: a 2-D dataset of shape (4,3) reports 12 points against a
        ' 4-element array, so it is rejected here before any native write.
        If Not hdf5_extent_matches(fSpace, rdata.LongLength) Then
            H5S.close(fSpace)
            H5D.close(datasetId)
            Throw New Exception("Taille du dataset incohérente avec le tampon de lecture.")
        End If

        Dim rdata_6 As GCHandle
        Dim buff_6 As IntPtr
        Dim status As Integer
        rdata_6 = GCHandle.Alloc(rdata, GCHandleType.Pinned)
        buff_6 = rdata_6.AddrOfPinnedObject()
        status = H5D.read(datasetId, H5T.NATIVE_INT64, 0, 0, 0, buff_6)
        ' The pin and handles are released before the status is checked, so a failed read throws
        ' without leaking them.
        rdata_6.Free()
        H5S.close(fSpace)
        H5D.close(datasetId)
        If status < 0 Then
            Throw New Exception("Erreur lors de la lecture des données du dataset.")
        End If
        hdf5_read_long_H5T_NATIVE_INT64_1Darray = rdata
    End Function
    ''' <summary>
    ''' Reads a 1-D dataset, converting it to double in HDF5, and reshapes it into an Xsize × Ysize
    ''' Single grid whose flat order runs along X first.
    ''' </summary>
    Public Function hdf5_read_double1D_H5T_NATIVE_SINGLE_2Darray(ByRef fileId As Long, datasetname As String, ByVal Xsize As Integer, ByVal Ysize As Integer) As Single(,)
        Dim retaslefichier(,) As Single

        Dim datasetId As Long = H5D.open(fileId, datasetname)
        If datasetId < 0 Then
            ' A 1×1 array holding 999 marks a dataset that could not be opened.
            retaslefichier = {{999}}
        Else
            Dim dataspace As Long = H5D.get_space(datasetId)

            If dataspace < 0 Then
                ' Erreur lors de l'obtention de l'espace des données
                H5D.close(datasetId)
                Throw New Exception("Erreur lors de l'obtention de l'espace des données.")
            End If

            Dim ndims As Integer = H5S.get_simple_extent_ndims(dataspace)
            Dim dims(ndims - 1) As UInt64
            H5S.get_simple_extent_dims(dataspace, dims, Nothing)
            ' One Double per point of the first dimension; the extent check below then requires
            ' the dataset to hold exactly that many points.
            Dim rdata(CInt((dims(0) - 1))) As Double
            ' New arrays start at zero, so grid cells with no matching source value stay 0.
            Dim data(Xsize - 1, Ysize - 1) As Single
            If Not hdf5_extent_matches(dataspace, rdata.LongLength) Then
                H5S.close(dataspace)
                H5D.close(datasetId)
                Throw New Exception("Taille du dataset incohérente avec le tampon de lecture.")
            End If

            ' Pinning keeps the garbage collector from moving rdata while the native read writes
            ' into it.
            Dim handle As GCHandle = GCHandle.Alloc(rdata, GCHandleType.Pinned)

            Try
                Dim buff_6 As IntPtr = handle.AddrOfPinnedObject()
                Dim status As Long = H5D.read(datasetId, H5T.NATIVE_DOUBLE, 0, 0, 0, buff_6)

                If status < 0 Then
                    ' Erreur lors de la lecture des données
                    Throw New Exception("Erreur lors de la lecture des données du dataset.")
                End If
            Finally
                ' Cleanup sits in Finally so the handles close even when the read throws.
                handle.Free()
                H5S.close(dataspace)
                H5D.close(datasetId)
            End Try

            Dim posi As Integer = 0
            For ix As Integer = 0 To CInt(Xsize - 1)
                For iy As Integer = 0 To CInt(Ysize - 1)
                    ' With Xsize = 4, cell (ix = 1, iy = 2) takes flat index 2×4+1 = 9.
                    posi = iy * Xsize + ix
                    ' Indices past the stored length are skipped, and values beyond Xsize × Ysize
                    ' are never read.
                    If posi < dims(0) Then
                        data(ix, iy) = CType(rdata(posi), Single)
                    End If
                Next
            Next
            retaslefichier = data
        End If
        Return retaslefichier
    End Function
    ''' <summary>
    ''' Same reshape as the double variant above, but the values are requested from HDF5 as native
    ''' 32-bit integers.
    ''' </summary>
    Public Function hdf5_read_integer1D_H5T_NATIVE_SINGLE_2Darray(ByRef fileId As Long, datasetname As String, ByVal Xsize As Integer, ByVal Ysize As Integer) As Single(,)
        Dim retaslefichier(,) As Single

        Dim datasetId As Long = H5D.open(fileId, datasetname)
        If datasetId < 0 Then
            retaslefichier = {{999}}
        Else
            Dim dataspace As Long = H5D.get_space(datasetId)

            If dataspace < 0 Then
                ' Erreur lors de l'obtention de l'espace des données
                H5D.close(datasetId)
                Throw New Exception("Erreur lors de l'obtention de l'espace des données.")
            End If

            Dim ndims As Integer = H5S.get_simple_extent_ndims(dataspace)
            Dim dims(ndims - 1) As UInt64
            H5S.get_simple_extent_dims(dataspace, dims, Nothing)
            Dim rdata(CInt((dims(0) - 1))) As Integer
            Dim data(Xsize - 1, Ysize - 1) As Single
            If Not hdf5_extent_matches(dataspace, rdata.LongLength) Then
                H5S.close(dataspace)
                H5D.close(datasetId)
                Throw New Exception("Taille du dataset incohérente avec le tampon de lecture.")
            End If

            Dim handle As GCHandle = GCHandle.Alloc(rdata, GCHandleType.Pinned)

            Try
                Dim buff_6 As IntPtr = handle.AddrOfPinnedObject()
                ' HDF5 converts the stored type to native int during the read, so a dataset stored
                ' with another numeric type still fills rdata.
                Dim status As Long = H5D.read(datasetId, H5T.NATIVE_INT, 0, 0, 0, buff_6)

                If status < 0 Then
                    ' Erreur lors de la lecture des données
                    Throw New Exception("Erreur lors de la lecture des données du dataset.")
                End If
            Finally
                handle.Free()
                H5S.close(dataspace)
                H5D.close(datasetId)
            End Try

            Dim posi As Integer = 0
            For ix As Integer = 0 To CInt(Xsize - 1)
                For iy As Integer = 0 To CInt(Ysize - 1)
                    posi = iy * Xsize + ix
                    If posi < dims(0) Then
                        ' Integer to Single widens implicitly; values above 2^24 lose precision,
                        ' e.g. 16777217 becomes 16777216.
                        data(ix, iy) = rdata(posi)
                    End If
                Next
            Next
            retaslefichier = data
        End If
        Return retaslefichier
    End Function
    ''' <summary>
    ''' Returns the length of the first dimension only, e.g. 5 for a (5,3) dataset.
    ''' </summary>
    Public Function hdf5_read_sizearray(ByRef fileId As Long, datasetname As String) As Integer
        Dim datasetId As Long = H5D.open(fileId, datasetname)
        Dim dataspace As Long = H5D.get_space(datasetId)

        If dataspace < 0 Then
            ' Erreur lors de l'obtention de l'espace des données
            H5D.close(datasetId)
            Throw New Exception("Erreur lors de l'obtention de l'espace des données.")
        End If

        Dim ndims As Integer = H5S.get_simple_extent_ndims(dataspace)
        Dim dims(ndims - 1) As UInt64
        H5S.get_simple_extent_dims(dataspace, dims, Nothing)
        H5S.close(dataspace)
        H5D.close(datasetId)

        ' CInt throws OverflowException if the first dimension exceeds Int32.MaxValue.
        Return CInt(dims(0))

    End Function
    ''' <summary>
    ''' Reads a 2-D unsigned-byte dataset directly into a Byte(,) whose shape matches the file.
    ''' </summary>
    Public Function hdf5_read_integer_H5T_NATIVE_UINT8_2Darray(ByRef fileId As Long, datasetname As String) As Byte(,)
        Dim retaslefichier(,) As Byte
        Dim datasetId As Long = H5D.open(fileId, datasetname)
        If datasetId < 0 Then
            ' The open-failure sentinel here is {{0}}, not the {{999}} used by the other 2-D
            ' readers.
            retaslefichier = {{0}}
        Else
            Dim dataspace As Long = H5D.get_space(datasetId)

            If dataspace < 0 Then
                ' Erreur lors de l'obtention de l'espace des données
                H5D.close(datasetId)
                Throw New Exception("Erreur lors de l'obtention de l'espace des données.")
            End If

            Dim ndims As Integer = H5S.get_simple_extent_ndims(dataspace)
            Dim dims(ndims - 1) As UInt64
            H5S.get_simple_extent_dims(dataspace, dims, Nothing)
            ' A rank-2 dataset is expected, since dims(1) is indexed. .NET rectangular arrays are
            ' row-major, like HDF5's C order, so row r of the file lands in rdata(r, ·).
            Dim rdata(CInt((dims(0) - 1)), CInt((dims(1) - 1))) As Byte
            ' For a (dims0, dims1) array the point count must equal dims0×dims1, so a 3-D dataset
            ' whose third dimension is larger than 1 is rejected.
            If Not hdf5_extent_matches(dataspace, rdata.LongLength) Then
                H5S.close(dataspace)
                H5D.close(datasetId)
                Throw New Exception("Taille du dataset incohérente avec le tampon de lecture.")
            End If

            Dim handle As GCHandle = GCHandle.Alloc(rdata, GCHandleType.Pinned)

            Try
                Dim buff_6 As IntPtr = handle.AddrOfPinnedObject()
                Dim status As Long = H5D.read(datasetId, H5T.NATIVE_UINT8, 0, 0, 0, buff_6)

                If status < 0 Then
                    ' Erreur lors de la lecture des données
                    Throw New Exception("Erreur lors de la lecture des données du dataset.")
                End If
            Finally
                ' Freed only after the read completes; the filled array is then returned as-is,
                ' with no copy.
                handle.Free()
                H5S.close(dataspace)
                H5D.close(datasetId)
            End Try


            ' On success this is the same array the native read filled.
            retaslefichier = rdata
        End If
        Return retaslefichier
    End Function
    ''' <summary>
    ''' Same layout and sentinel rules as the byte reader, with 16-bit unsigned elements and a
    ''' {{999}} open-failure value.
    ''' </summary>
    Public Function hdf5_read_integer_H5T_NATIVE_UINT16_2Darray(ByRef fileId As Long, datasetname As String) As UInt16(,)
        Dim retaslefichier(,) As UInt16
        Dim datasetId As Long = H5D.open(fileId, datasetname)
        If datasetId < 0 Then
            retaslefichier = {{999}}
        Else
            Dim dataspace As Long = H5D.get_space(datasetId)

            If dataspace < 0 Then
                ' Erreur lors de l'obtention de l'espace des données
                H5D.close(datasetId)
                Throw New Exception("Erreur lors de l'obtention de l'espace des données.")
            End If

            Dim ndims As Integer = H5S.get_simple_extent_ndims(dataspace)
            Dim dims(ndims - 1) As UInt64
            H5S.get_simple_extent_dims(dataspace, dims, Nothing)
            ' Element (r, c) receives the file value at row r, column c.
            Dim rdata(CInt((dims(0) - 1)), CInt((dims(1) - 1))) As UInt16
            If Not hdf5_extent_matches(dataspace, rdata.LongLength) Then
                H5S.close(dataspace)
                H5D.close(datasetId)
                Throw New Exception("Taille du dataset incohérente avec le tampon de lecture.")
            End If

            Dim handle As GCHandle = GCHandle.Alloc(rdata, GCHandleType.Pinned)

            Try
                Dim buff_6 As IntPtr = handle.AddrOfPinnedObject()
                Dim status As Long = H5D.read(datasetId, H5T.NATIVE_UINT16, 0, 0, 0, buff_6)

                If status < 0 Then
                    ' Erreur lors de la lecture des données
                    Throw New Exception("Erreur lors de la lecture des données du dataset.")
                End If
            Finally
                handle.Free()
                H5S.close(dataspace)
                H5D.close(datasetId)
            End Try


            retaslefichier = rdata
        End If
        Return retaslefichier

    End Function
    ''' <summary>
    ''' Reads a 2-D dataset as 32-bit floats, letting HDF5 convert from the stored type.
    ''' </summary>
    Public Function hdf5_read_single_H5T_NATIVE_FLOAT_2Darray(ByRef fileId As Long, datasetname As String) As Single(,)
        ' Lire à partir d'un jeu de données
        Dim retaslefichier(,) As Single
        Dim datasetId As Long = H5D.open(fileId, datasetname)
        If datasetId < 0 Then
            retaslefichier = {{999}}
        Else
            Dim dataspace As Long = H5D.get_space(datasetId)

            If dataspace < 0 Then
                ' Erreur lors de l'obtention de l'espace des données
                H5D.close(datasetId)
                Throw New Exception("Erreur lors de l'obtention de l'espace des données.")
            End If

            Dim ndims As Integer = H5S.get_simple_extent_ndims(dataspace)
            Dim dims(ndims - 1) As UInt64
            H5S.get_simple_extent_dims(dataspace, dims, Nothing)

            Dim rdata(CInt((dims(0) - 1)), CInt((dims(1) - 1))) As Single
            If Not hdf5_extent_matches(dataspace, rdata.LongLength) Then
                H5S.close(dataspace)
                H5D.close(datasetId)
                Throw New Exception("Taille du dataset incohérente avec le tampon de lecture.")
            End If

            Dim handle As GCHandle = GCHandle.Alloc(rdata, GCHandleType.Pinned)

            Try
                Dim buff_6 As IntPtr = handle.AddrOfPinnedObject()
                ' NATIVE_FLOAT as the memory type makes HDF5 convert from whatever float or
                ' integer type is stored.
                Dim status As Long = H5D.read(datasetId, H5T.NATIVE_FLOAT, 0, 0, 0, buff_6)

                If status < 0 Then
                    ' Erreur lors de la lecture des données
                    Throw New Exception("Erreur lors de la lecture des données du dataset.")
                End If
            Finally
                handle.Free()
                H5S.close(dataspace)
                H5D.close(datasetId)
            End Try


            retaslefichier = rdata
        End If
        Return retaslefichier

    End Function
    ''' <summary>
    ''' 2-D reader returning Double(,) with the same open, pin, read and close sequence as the
    ''' readers above.
    ''' </summary>
    Public Function hdf5_read_double_H5T_NATIVE_DOUBLE_2Darray(ByRef fileId As Long, datasetname As String) As Double(,)
        Dim retaslefichier(,) As Double
        Dim datasetId As Long = H5D.open(fileId, datasetname)
        If datasetId < 0 Then
            retaslefichier = {{999}}
        Else
            Dim dataspace As Long = H5D.get_space(datasetId)

            If dataspace < 0 Then
                ' Erreur lors de l'obtention de l'espace des données
                H5D.close(datasetId)
                Throw New Exception("Erreur lors de l'obtention de l'espace des données.")
            End If

            Dim ndims As Integer = H5S.get_simple_extent_ndims(dataspace)
            Dim dims(ndims - 1) As UInt64
            H5S.get_simple_extent_dims(dataspace, dims, Nothing)
            Dim rdata(CInt((dims(0) - 1)), CInt((dims(1) - 1))) As Double
            If Not hdf5_extent_matches(dataspace, rdata.LongLength) Then
                H5S.close(dataspace)
                H5D.close(datasetId)
                Throw New Exception("Taille du dataset incohérente avec le tampon de lecture.")
            End If

            Dim handle As GCHandle = GCHandle.Alloc(rdata, GCHandleType.Pinned)

            Try
                Dim buff_6 As IntPtr = handle.AddrOfPinnedObject()
                Dim status As Long = H5D.read(datasetId, H5T.NATIVE_DOUBLE, 0, 0, 0, buff_6)

                If status < 0 Then
                    ' Erreur lors de la lecture des données
                    Throw New Exception("Erreur lors de la lecture des données du dataset.")
                End If
            Finally
                handle.Free()
                H5S.close(dataspace)
                H5D.close(datasetId)
            End Try


            retaslefichier = rdata
        End If
        Return retaslefichier
    End Function
    ''' <summary>
    ''' 2-D reader returning Integer(,); stored values are converted to native int by HDF5 during
    ''' the read.
    ''' </summary>
    Public Function hdf5_read_integer_H5T_NATIVE_INT_2Darray(ByRef fileId As Long, datasetname As String) As Integer(,)
        Dim retaslefichier(,) As Integer
        Dim datasetId As Long = H5D.open(fileId, datasetname)
        If datasetId < 0 Then
            retaslefichier = {{999}}
        Else
            Dim dataspace As Long = H5D.get_space(datasetId)

            If dataspace < 0 Then
                ' Erreur lors de l'obtention de l'espace des données
                H5D.close(datasetId)
                Throw New Exception("Erreur lors de l'obtention de l'espace des données.")
            End If

            Dim ndims As Integer = H5S.get_simple_extent_ndims(dataspace)
            Dim dims(ndims - 1) As UInt64
            H5S.get_simple_extent_dims(dataspace, dims, Nothing)
            Dim rdata(CInt((dims(0) - 1)), CInt((dims(1) - 1))) As Integer
            If Not hdf5_extent_matches(dataspace, rdata.LongLength) Then
                H5S.close(dataspace)
                H5D.close(datasetId)
                Throw New Exception("Taille du dataset incohérente avec le tampon de lecture.")
            End If

            Dim handle As GCHandle = GCHandle.Alloc(rdata, GCHandleType.Pinned)

            Try
                Dim buff_6 As IntPtr = handle.AddrOfPinnedObject()
                Dim status As Long = H5D.read(datasetId, H5T.NATIVE_INT, 0, 0, 0, buff_6)

                If status < 0 Then
                    ' Erreur lors de la lecture des données
                    Throw New Exception("Erreur lors de la lecture des données du dataset.")
                End If
            Finally
                handle.Free()
                H5S.close(dataspace)
                H5D.close(datasetId)
            End Try


            retaslefichier = rdata
        End If
        Return retaslefichier
    End Function
    ''' <summary>
    ''' Reads a 2-D dataset at double precision, then narrows each element into a Single(,) of the
    ''' same shape.
    ''' </summary>
    Public Function hdf5_read_double_H5T_NATIVE_SINGLE_2Darray(ByRef fileId As Long, datasetname As String) As Single(,)
        Dim retaslefichier(,) As Single
        Dim datasetId As Long = H5D.open(fileId, datasetname)
        If datasetId < 0 Then
            retaslefichier = {{999}}
        Else
            Dim dataspace As Long = H5D.get_space(datasetId)

            If dataspace < 0 Then
                ' Erreur lors de l'obtention de l'espace des données
                H5D.close(datasetId)
                Throw New Exception("Erreur lors de l'obtention de l'espace des données.")
            End If

            Dim ndims As Integer = H5S.get_simple_extent_ndims(dataspace)
            Dim dims(ndims - 1) As UInt64
            H5S.get_simple_extent_dims(dataspace, dims, Nothing)
            ' The extent check runs against the double buffer; the Single copy has the same shape,
            ' so it always fits too.
            Dim rdata(CInt((dims(0) - 1)), CInt((dims(1) - 1))) As Double
            Dim data(CInt((dims(0) - 1)), CInt((dims(1) - 1))) As Single
            If Not hdf5_extent_matches(dataspace, rdata.LongLength) Then
                H5S.close(dataspace)
                H5D.close(datasetId)
                Throw New Exception("Taille du dataset incohérente avec le tampon de lecture.")
            End If

            Dim handle As GCHandle = GCHandle.Alloc(rdata, GCHandleType.Pinned)

            Try
                Dim buff_6 As IntPtr = handle.AddrOfPinnedObject()
                Dim status As Long = H5D.read(datasetId, H5T.NATIVE_DOUBLE, 0, 0, 0, buff_6)

                If status < 0 Then
                    ' Erreur lors de la lecture des données
                    Throw New Exception("Erreur lors de la lecture des données du dataset.")
                End If
            Finally
                handle.Free()
                H5S.close(dataspace)
                H5D.close(datasetId)
            End Try
            For i As Decimal = 0 To CDec(dims(0) - 1)  'iy pour les bouclesX
                For ii As Decimal = 0 To CDec(dims(1) - 1) 'ix pour les boucles Y
                    ' Each value is rounded to the nearest Single, e.g. 0.1 becomes about
                    ' 0.100000001.
                    data(CInt(i), CInt(ii)) = CType(rdata(CInt(i), CInt(ii)), Single)
                Next
            Next


            retaslefichier = data
        End If
        Return retaslefichier
    End Function
    ''' <summary>
    ''' Reads a 4-D byte dataset shaped (images, height, width, channels) one image at a time and
    ''' turns each into a Bitmap, in file order.
    ''' </summary>
    Public Function ReadImageList(ByRef fileId As Long, datasetname As String) As List(Of Bitmap)
        Dim imageList As New List(Of Bitmap)()

        ' 1. Ouvrir le dataset et obtenir son espace de données
        Dim datasetId As Long = H5D.open(fileId, datasetname)
        If datasetId < 0 Then
            ' Gestion de l'erreur : retourner Nothing
            Return Nothing
        End If

        Dim filespace As Long = H5D.get_space(datasetId)

        ' Obtenir les dimensions du dataset
        Dim dims(3) As UInt64 ' Pour un dataset de dimensions (N, H, W, C)
        ' dims holds four entries, so any dataset of rank above 4 is refused before its dimensions
        ' are written into the array.
        If H5S.get_simple_extent_ndims(filespace) > dims.Length Then
            H5S.close(filespace)
            H5D.close(datasetId)
            Return Nothing
        End If
        ' Only the first three dimensions are used below; the channel count is taken as 3 in every
        ' selection.
        H5S.get_simple_extent_dims(filespace, dims, Nothing)

        ' Image count, height and width come from dimensions 0, 1 and 2 of the file.
        Dim numImages As Integer = CInt(dims(0))
        Dim height As Integer = CInt(dims(1))
        Dim width As Integer = CInt(dims(2))

        ' 2. Allouer un tableau pour lire les données par slice (ligne, colonne et canal de couleur RGB)
        For i As Integer = 0 To numImages - 1


            ' The progress routine is called only when N_Step_G is positive, with the current
            ' index and the total count.
            If N_Step_G > 0 Then active_PGB(i, numImages, I_Step_G, N_Step_G)

            ' One interleaved RGB image: a 480×640 image needs 480×640×3 = 921,600 bytes.
            Dim r_database(0 To ((height * width * 3) - 1)) As Byte
            ' Définir le memspace pour chaque image en 3D
            Dim memspace As Long = H5S.create_simple(4, New ULong() {1, height, width, 3}, Nothing)
            ' The selection starts at image i and covers it whole: 1 × height × width × 3 bytes.
            Dim slabStart() As ULong = New ULong() {CType(i, ULong), 0, 0, 0}
            Dim slabCount() As ULong = New ULong() {1, height, width, 3}

#Disable Warning BC42016 ' Conversion implicite de '4uL' en 'Start'.
            ' SET replaces the previous selection, so each pass reads image i alone and not a
            ' growing union of images.
            H5S.select_hyperslab(filespace, H5S.seloper_t.SET, slabStart, Nothing, slabCount, Nothing)
#Enable Warning BC42016 ' Conversion implicite de '4uL' en 'Start'.
            Dim data_6 As GCHandle
            ' The buffer is filled in (row, column, channel) order, matching the 4-D memspace
            ' shape.
            data_6 = GCHandle.Alloc(r_database, GCHandleType.Pinned)

            ' Lire les données de l'image actuelle
            H5D.read(datasetId, H5T.NATIVE_UCHAR, memspace, filespace, 0L, data_6.AddrOfPinnedObject())
            ' The pin is released before the bytes are passed on for conversion.
            data_6.Free()
            ' A fresh byte buffer is allocated for every image, so each bitmap gets its own data.
            Dim bmp As Bitmap = ByteArrayToBitmap(r_database, width, height)
            imageList.Add(bmp)
            ' Libérer les espaces mémoire temporaires pour chaque image
            H5S.close(memspace)
        Next

        ' 3. Fermer le dataset et l'espace de données global
        H5D.close(datasetId)
        ' The file dataspace stays open through the loop because every hyperslab selection is made
        ' on it.
        H5S.close(filespace)

        Return imageList
    End Function
    ''' <summary>
    ''' Reads plane sliceIndex of a 3-D dataset (slices, rows, columns) as a Single(,) of rows ×
    ''' columns, with HDF5 converting the values to float.
    ''' </summary>
    Public Function LireSliceHyperslab(ByVal fileId As Long, ByVal datasetName As String, ByVal sliceIndex As ULong) As Single(,)
        ' Ouvrir le dataset
        Dim datasetId As Long = H5D.open(fileId, datasetName)
        If datasetId < 0 Then
            ' Gérer les erreurs d'ouverture de dataset ici
            Return Nothing
        End If

        ' Obtenir les dimensions du dataset
        Dim filespace As Long = H5D.get_space(datasetId)
        Dim dims(2) As UInt64
        ' Ranks above 3 return Nothing; the index check below needs dims(0) to be filled.
        If H5S.get_simple_extent_ndims(filespace) > dims.Length Then
            H5S.close(filespace)
            H5D.close(datasetId)
            Return Nothing
        End If
        H5S.get_simple_extent_dims(filespace, dims, Nothing)

        ' Vérifier les bornes de la slice demandée
        If sliceIndex >= dims(0) Then
            ' An out-of-range index closes both handles and then throws ArgumentException.
            H5S.close(filespace)
            H5D.close(datasetId)
            Throw New ArgumentException("Index de slice hors des limites du dataset.")
        End If

        ' Configurer la sélection d'hyperslab pour une seule slice
        Dim starts() As ULong = {sliceIndex, 0, 0}
        ' For dims (10, 256, 256) and sliceIndex 3 the selection starts at {3,0,0} with counts
        ' {1,256,256}.
        Dim counts() As ULong = {1, dims(1), dims(2)}
        ' The 65,536 selected points match the 256×256 memspace created next, which HDF5 requires
        ' for the read.
        H5S.select_hyperslab(filespace, H5S.seloper_t.SET, starts, Nothing, counts, Nothing)

        ' Préparer un espace mémoire pour recevoir les données de la slice
        Dim memspace As Long = H5S.create_simple(2, {dims(1), dims(2)}, Nothing)

        ' Lire les données de la slice dans un tableau 2D
        Dim sliceData(CInt((dims(1) - 1)), CInt((dims(2) - 1))) As Single
        ' Row-major layout means sliceData(r, c) receives row r, column c of the selected plane.
        Dim handle As GCHandle = GCHandle.Alloc(sliceData, GCHandleType.Pinned)
        Dim buffer As IntPtr = handle.AddrOfPinnedObject()
        H5D.read(datasetId, H5T.NATIVE_FLOAT, memspace, filespace, 0, buffer)
        handle.Free()

        ' Nettoyer
        H5S.close(memspace)
        H5S.close(filespace)
        H5D.close(datasetId)

        Return sliceData
    End Function
    ''' <summary>
    ''' Same steps and results as LireSliceHyperslab: bounds check, one-plane hyperslab, 2-D float
    ''' read.
    ''' </summary>
    Public Function read_3Dsingle_SliceHyperslab(ByVal fileId As Long, ByVal datasetName As String, ByVal sliceIndex As ULong) As Single(,)
        ' Ouvrir le dataset
        Dim datasetId As Long = H5D.open(fileId, datasetName)
        If datasetId < 0 Then
            ' Gérer les erreurs d'ouverture de dataset ici
            Return Nothing
        End If

        ' Obtenir les dimensions du dataset
        Dim filespace As Long = H5D.get_space(datasetId)
        Dim dims(2) As UInt64
        If H5S.get_simple_extent_ndims(filespace) > dims.Length Then
            H5S.close(filespace)
            H5D.close(datasetId)
            Return Nothing
        End If
        H5S.get_simple_extent_dims(filespace, dims, Nothing)

        ' Vérifier les bornes de la slice demandée
        If sliceIndex >= dims(0) Then
            H5S.close(filespace)
            H5D.close(datasetId)
            Throw New ArgumentException("Index de slice hors des limites du dataset.")
        End If

        ' Configurer la sélection d'hyperslab pour une seule slice
        Dim starts() As ULong = {sliceIndex, 0, 0}
        Dim counts() As ULong = {1, dims(1), dims(2)}
        ' The slice is taken along the first dimension only; the other two are read whole.
        H5S.select_hyperslab(filespace, H5S.seloper_t.SET, starts, Nothing, counts, Nothing)

        ' Préparer un espace mémoire pour recevoir les données de la slice
        Dim memspace As Long = H5S.create_simple(2, {dims(1), dims(2)}, Nothing)

        ' Lire les données de la slice dans un tableau 2D
        Dim sliceData(CInt((dims(1) - 1)), CInt((dims(2) - 1))) As Single
        Dim handle As GCHandle = GCHandle.Alloc(sliceData, GCHandleType.Pinned)
        Dim buffer As IntPtr = handle.AddrOfPinnedObject()
        H5D.read(datasetId, H5T.NATIVE_FLOAT, memspace, filespace, 0, buffer)
        handle.Free()

        ' Nettoyer
        H5S.close(memspace)
        H5S.close(filespace)
        H5D.close(datasetId)

        Return sliceData
    End Function
    ''' <summary>
    ''' Stores one Single as a new one-element 1-D dataset named datasetname in the group legroupId.
    ''' </summary>
    Public Sub hdf5_write_single_H5T_NATIVE_FLOAT(ByRef legroupId As Long, datasetname As String, ByVal lesingle As Single)

        Dim datatype As Long = H5T.NATIVE_FLOAT
        Dim dims() As ULong = {1}
        Dim dataspace As Long = H5S.create_simple(1, dims, Nothing)
        ' H5D.create makes a new dataset, and HDF5 does not allow two links with the same name in
        ' one group.
        Dim datasetId As Long = H5D.create(legroupId, datasetname, datatype, dataspace)
        Dim data_6 As GCHandle
        Dim buff_6 As IntPtr
        Dim mondata(0 To 0) As Single
        mondata(0) = lesingle
        data_6 = GCHandle.Alloc(mondata, GCHandleType.Pinned)
        buff_6 = data_6.AddrOfPinnedObject()
        ' Memory and file selections 0 write the whole one-element dataspace from the pinned
        ' buffer.
        H5D.write(datasetId, datatype, 0, 0, 0, buff_6)
        data_6.Free()
        H5D.close(datasetId)
        H5S.close(dataspace)
    End Sub
    ''' <summary>
    ''' Same one-element pattern as the Single writer, with a native double.
    ''' </summary>
    Public Sub hdf5_write_double_H5T_NATIVE_DOUBLE(ByRef legroupId As Long, datasetname As String, ByVal ledouble As Double)

        Dim datatype As Long = H5T.NATIVE_DOUBLE
        Dim dims() As ULong = {1}
        Dim dataspace As Long = H5S.create_simple(1, dims, Nothing)
        Dim datasetId As Long = H5D.create(legroupId, datasetname, datatype, dataspace)
        Dim data_6 As GCHandle
        Dim buff_6 As IntPtr
        Dim mondata(0 To 0) As Double
        mondata(0) = ledouble
        data_6 = GCHandle.Alloc(mondata, GCHandleType.Pinned)
        buff_6 = data_6.AddrOfPinnedObject()
        H5D.write(datasetId, datatype, 0, 0, 0, buff_6)
        data_6.Free()
        H5D.close(datasetId)
        H5S.close(dataspace)
    End Sub
    ''' <summary>
    ''' Same one-element pattern with a native 32-bit integer.
    ''' </summary>
    Public Sub hdf5_write_integer_H5T_NATIVE_INT32(ByRef legroupId As Long, datasetname As String, ByVal linteger As Integer)

        Dim datatype As Long = H5T.NATIVE_INT
        Dim dims() As ULong = {1}
        Dim dataspace As Long = H5S.create_simple(1, dims, Nothing)
        Dim datasetId As Long = H5D.create(legroupId, datasetname, datatype, dataspace)
        Dim data_6 As GCHandle
        Dim buff_6 As IntPtr
        Dim mondata(0 To 0) As Integer
        mondata(0) = linteger
        data_6 = GCHandle.Alloc(mondata, GCHandleType.Pinned)
        buff_6 = data_6.AddrOfPinnedObject()
        H5D.write(datasetId, datatype, 0, 0, 0, buff_6)
        data_6.Free()
        H5D.close(datasetId)
        H5S.close(dataspace)
    End Sub
    ''' <summary>
    ''' Same one-element pattern with an unsigned byte.
    ''' </summary>
    Public Sub hdf5_write_byte_H5T_NATIVE_UINT8(ByRef legroupId As Long, datasetname As String, ByVal linteger As Byte)
        Dim datatype As Long = H5T.NATIVE_UINT8
        Dim dims() As ULong = {1}
        Dim dataspace As Long = H5S.create_simple(1, dims, Nothing)
        Dim datasetId As Long = H5D.create(legroupId, datasetname, datatype, dataspace)
        Dim data_6 As GCHandle
        Dim buff_6 As IntPtr
        Dim mondata(0 To 0) As Byte
        mondata(0) = linteger
        data_6 = GCHandle.Alloc(mondata, GCHandleType.Pinned)
        buff_6 = data_6.AddrOfPinnedObject()
        H5D.write(datasetId, datatype, 0, 0, 0, buff_6)
        data_6.Free()
        H5D.close(datasetId)
        H5S.close(dataspace)

    End Sub
    ''' <summary>
    ''' Stores the Boolean as a native int holding 1 for True and 0 for False, so an integer reader
    ''' gets it back.
    ''' </summary>
    Public Sub hdf5_write_boolean_H5T_NATIVE_HBOOL(ByRef legroupId As Long, datasetname As String, ByVal leboolean As Boolean)
        Dim lintegerpourleboolean As Integer = 0
        If leboolean Then
            lintegerpourleboolean = 1
        End If
        Dim datatype As Long = H5T.NATIVE_INT
        Dim dims() As ULong = {1}
        Dim dataspace As Long = H5S.create_simple(1, dims, Nothing)
        Dim datasetId As Long = H5D.create(legroupId, datasetname, datatype, dataspace)
        Dim data_6 As GCHandle
        Dim buff_6 As IntPtr
        Dim mondata(0 To 0) As Integer
        mondata(0) = lintegerpourleboolean
        data_6 = GCHandle.Alloc(mondata, GCHandleType.Pinned)
        buff_6 = data_6.AddrOfPinnedObject()
        H5D.write(datasetId, datatype, 0, 0, 0, buff_6)
        data_6.Free()
        H5D.close(datasetId)
        H5S.close(dataspace)
    End Sub
    ''' <summary>
    ''' Writes a scalar fixed-length ASCII string of 256 bytes; hdf5_read_string_H5T_STRING_1Darray
    ''' reads it back as one element and trims the trailing NULs.
    ''' </summary>
    Public Sub hdf5_write_string_H5T_STRING(ByRef legroupId As Long, datasetname As String, ByVal lastring As String)
        ' An empty string is replaced with "not specified", so the stored value is never an empty
        ' string.
        If lastring = "" Then lastring = "not specified"
        Dim dataspace As Int64 = H5S.create(H5S.class_t.SCALAR)
        Dim atype As Long = H5T.copy(H5T.C_S1)
        ' Fixed size 256 on a copy of the C string type, so the shared predefined type is left
        ' unchanged.
        H5T.set_size(atype, New IntPtr(256))
        Dim dataset As Long = H5D.create(legroupId, datasetname, atype, dataspace, 0)
        Dim mondata As String = lastring
        Dim data_6 As GCHandle
        Dim buff_6 As IntPtr
        ' Padding with NULs brings shorter text to 256 bytes. Text longer than 256 is not cut by
        ' PadRight, but only the first 256 bytes are written, since that is the type size.
        ' Non-ASCII characters are encoded as '?'.
        data_6 = GCHandle.Alloc(System.Text.Encoding.ASCII.GetBytes(mondata.PadRight(256, Chr(&H0))), GCHandleType.Pinned)
        buff_6 = data_6.AddrOfPinnedObject()
        H5D.write(dataset, atype, 0, 0, 0, buff_6)
        data_6.Free()
        H5D.close(dataset)
        H5S.close(dataspace)
        H5T.close(atype)

    End Sub
    ''' <summary>
    ''' Same one-element pattern with a native 64-bit integer.
    ''' </summary>
    Public Sub hdf5_write_long_H5T_NATIVE_INT64(ByRef legroupId As Long, datasetname As String, ByVal lLong As Long)

        Dim datatype As Long = H5T.NATIVE_INT64
        Dim dims() As ULong = {1}
        Dim dataspace As Long = H5S.create_simple(1, dims, Nothing)
        Dim datasetId As Long = H5D.create(legroupId, datasetname, datatype, dataspace)
        Dim rdata_6 As GCHandle
        Dim buff_6 As IntPtr
        Dim mondata(0 To 0) As Long
        mondata(0) = lLong
        rdata_6 = GCHandle.Alloc(mondata, GCHandleType.Pinned)
        buff_6 = rdata_6.AddrOfPinnedObject()
        H5D.write(datasetId, datatype, 0, 0, 0, buff_6)
        rdata_6.Free()
        H5D.close(datasetId)
        H5S.close(dataspace)
    End Sub
    ''' <summary>
    ''' Writes a whole Integer array as a 1-D native-int dataset whose length equals the array's
    ''' length.
    ''' </summary>
    Public Sub hdf5_write_single_H5T_NATIVE_INT_1Darray(ByRef legroupId As Long, datasetname As String, ByVal letableau() As Integer)

        ' An empty array gives a dataset of length 0.
        Dim dims() As ULong = {CType(letableau.Length, UInt64)}
        Dim dataspace As Long = H5S.create_simple(1, dims, Nothing)
        Dim datasetId As Long = H5D.create(legroupId, datasetname, H5T.NATIVE_INT, dataspace)
        Dim data_6 As GCHandle
        Dim buff_6 As IntPtr
        data_6 = GCHandle.Alloc(letableau, GCHandleType.Pinned)
        buff_6 = data_6.AddrOfPinnedObject()
        H5D.write(datasetId, H5T.NATIVE_INT, 0, 0, 0, buff_6)
        data_6.Free()
        H5D.close(datasetId)
        H5S.close(dataspace)
    End Sub
    ''' <summary>
    ''' Compares the total point count of the dataspace (the product of all its dimensions) with the
    ''' managed buffer's element count, e.g. (3,4) gives 12 and must match an array of 12 elements.
    ''' </summary>
    Private Function hdf5_extent_matches(ByVal dataspace As Long, ByVal elementCount As Long) As Boolean
        Return H5S.get_simple_extent_npoints(dataspace) = elementCount
    End Function

End Module

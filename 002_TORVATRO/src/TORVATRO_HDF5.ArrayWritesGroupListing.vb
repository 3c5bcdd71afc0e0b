' Writes .NET arrays, a colour value, string lists and Bitmap lists as HDF5 datasets through the
' HDF.PInvoke bindings, and lists or counts the groups, links and datasets under a group. Each
' writer builds a dataspace from the array's dimensions, creates the dataset in the group handle
' it is given, pins the managed array so the native write can read it in place, and then closes
' the handles it opened. The 3D and image writers fill a dataset one slice at a time by selecting
' a hyperslab at a moving offset. The listing routines pass a List(Of String) to H5L.iterate
' through a GCHandle, and their callbacks add link names to that list. The reading helpers turn
' variable-length strings and RGB byte buffers back into .NET values.
Imports TORVATRO.HDF5
Imports HDF.PInvoke
Imports System.Runtime.InteropServices
Imports System.Text
Imports System.Text.RegularExpressions
Imports System.IO
Imports PureHDF


Partial Module TORVATRO_HDF5


    ''' <summary>
    ''' Writes a one-dimensional Int32 array as a dataset whose length is the array length, so a
    ''' 5-element array gives dims {5}. The other 1D writers below follow the same create, pin,
    ''' write, free and close sequence.
    ''' </summary>
    Public Sub hdf5_write_integer_H5T_NATIVE_INT_1Darray(ByRef legroupId As Long, datasetname As String, letableau As Integer())
        Dim dims() As ULong = New ULong() {letableau.Length}
        Dim spaceId As Long = H5S.create_simple(1, dims, Nothing)
        Dim datasetId As Long = H5D.create(legroupId, datasetname, H5T.NATIVE_INT, spaceId)
        ' The array is pinned so the garbage collector cannot move it while the native library
        ' reads from its address. The handle is freed right after the write, once the pointer is
        ' no longer used.
        Dim handle As GCHandle = GCHandle.Alloc(letableau, GCHandleType.Pinned)
        Dim buffer As IntPtr = handle.AddrOfPinnedObject()
        ' The three zeros are H5S.ALL for the memory and file dataspaces and H5P.DEFAULT for the
        ' transfer list, so the whole array goes into the whole dataset in one call.
        H5D.write(datasetId, H5T.NATIVE_INT, 0, 0, 0, buffer)
        handle.Free()
        H5D.close(datasetId)
        H5S.close(spaceId)
    End Sub

    ''' <summary>
    ''' Byte version: each element is stored as one unsigned 8-bit value.
    ''' </summary>
    Public Sub hdf5_write_byte_H5T_NATIVE_UINT8_1Darray(ByRef legroupId As Long, datasetname As String, letableau As Byte())
        Dim dims() As ULong = New ULong() {letableau.Length}
        Dim spaceId As Long = H5S.create_simple(1, dims, Nothing)
        Dim datasetId As Long = H5D.create(legroupId, datasetname, H5T.NATIVE_UINT8, spaceId)
        Dim handle As GCHandle = GCHandle.Alloc(letableau, GCHandleType.Pinned)
        Dim buffer As IntPtr = handle.AddrOfPinnedObject()
        H5D.write(datasetId, H5T.NATIVE_UINT8, 0, 0, 0, buffer)
        handle.Free()
        H5D.close(datasetId)
        H5S.close(spaceId)
    End Sub

    ''' <summary>
    ''' Single version: elements are stored as native 32-bit floats.
    ''' </summary>
    Public Sub hdf5_write_single_H5T_NATIVE_FLOAT_1Darray(ByRef legroupId As Long, datasetname As String, letableau As Single())
        Dim dims() As ULong = New ULong() {letableau.Length}
        Dim spaceId As Long = H5S.create_simple(1, dims, Nothing)
        Dim datasetId As Long = H5D.create(legroupId, datasetname, H5T.NATIVE_FLOAT, spaceId)
        Dim handle As GCHandle = GCHandle.Alloc(letableau, GCHandleType.Pinned)
        Dim buffer As IntPtr = handle.AddrOfPinnedObject()
        H5D.write(datasetId, H5T.NATIVE_FLOAT, 0, 0, 0, buffer)
        handle.Free()
        H5D.close(datasetId)
        H5S.close(spaceId)
    End Sub

    ''' <summary>
    ''' Double version: elements are stored as native 64-bit floats.
    ''' </summary>
    Public Sub hdf5_write_double_H5T_NATIVE_DOUBLE_1Darray(ByRef legroupId As Long, datasetname As String, letableau As Double())
        Dim dims() As ULong = New ULong() {letableau.Length}
        Dim spaceId As Long = H5S.create_simple(1, dims, Nothing)
        Dim datasetId As Long = H5D.create(legroupId, datasetname, H5T.NATIVE_DOUBLE, spaceId)
        Dim handle As GCHandle = GCHandle.Alloc(letableau, GCHandleType.Pinned)
        Dim buffer As IntPtr = handle.AddrOfPinnedObject()
        H5D.write(datasetId, H5T.NATIVE_DOUBLE, 0, 0, 0, buffer)
        handle.Free()
        H5D.close(datasetId)
        H5S.close(spaceId)
    End Sub

    ''' <summary>
    ''' Stores one colour as a fixed four-element UINT8 dataset, whatever the colour's value.
    ''' </summary>
    Public Sub hdf5_write_colorbyte_H5T_NATIVE_UINT8_1Darray(ByRef legroupId As Long, datasetname As String, lacouleur As Windows.Media.Color)
        Dim dims() As ULong = New ULong() {4}
        Dim spaceId As Long = H5S.create_simple(1, dims, Nothing)
        Dim datasetId As Long = H5D.create(legroupId, datasetname, H5T.NATIVE_UINT8, spaceId)
        Dim array1D(3) As Byte
        ' The channels are written in A, R, G, B order. An opaque colour with R=10, G=20, B=30 is
        ' stored as {255, 10, 20, 30}.
        Dim lecolorbyte() As Byte = {lacouleur.A, lacouleur.R, lacouleur.G, lacouleur.B}
        Dim handle As GCHandle = GCHandle.Alloc(lecolorbyte, GCHandleType.Pinned)
        Dim buffer As IntPtr = handle.AddrOfPinnedObject()
        H5D.write(datasetId, H5T.NATIVE_UINT8, 0, 0, 0, buffer)
        handle.Free()
        H5D.close(datasetId)
        H5S.close(spaceId)
    End Sub

    ''' <summary>
    ''' Int64 version: elements are stored as native 64-bit signed integers.
    ''' </summary>
    Public Sub hdf5_write_long_H5T_NATIVE_INT64_1Darray(ByRef legroupId As Long, datasetname As String, letableau As Int64())
        Dim dims() As ULong = New ULong() {letableau.Length}
        Dim spaceId As Long = H5S.create_simple(1, dims, Nothing)
        Dim datasetId As Long = H5D.create(legroupId, datasetname, H5T.NATIVE_INT64, spaceId)
        Dim handle As GCHandle = GCHandle.Alloc(letableau, GCHandleType.Pinned)
        Dim buffer As IntPtr = handle.AddrOfPinnedObject()
        H5D.write(datasetId, H5T.NATIVE_INT64, 0, 0, 0, buffer)
        handle.Free()
        H5D.close(datasetId)
        H5S.close(spaceId)
    End Sub

    ''' <summary>
    ''' Writes strings as a 1D dataset of fixed-length C strings, and every element is sized to the
    ''' longest string. For {"ab", "abcd"} the element size is 4 and dims is {2}.
    ''' </summary>
    Sub hdf5_write_string_H5T_STRING_1Darray(ByRef legroupId As Long, datasetname As String, stringArray As String())
        ' An empty array makes LINQ Max throw InvalidOperationException, and a Nothing element
        ' throws on s.Length, before any HDF5 handle is created.
        Dim maxLength As Integer = stringArray.Max(Function(s) s.Length)
        Dim stringType As Long = H5T.copy(H5T.C_S1)
        ' A copy of the one-character C string type is resized, so the shared predefined type is
        ' left unchanged. The copy is closed in the outer Finally.
        H5T.set_size(stringType, New IntPtr(maxLength))

        Dim dims() As ULong = New ULong() {stringArray.Length}
        Dim spaceId As Long = H5S.create_simple(1, dims, Nothing)
        Try
            ' Créer le dataset
            Dim datasetId As Long = H5D.create(legroupId, datasetname, stringType, spaceId)
            ' A negative id means creation failed. The exception still passes through both Finally
            ' blocks, so the dataspace and type are closed.
            If datasetId < 0 Then
                Throw New Exception("Erreur lors de la création du dataset.")
            End If

            Try
                ' Préparer les données pour l'écriture
                Dim buffer() As Byte = PrepareStringArrayForH5(stringArray, maxLength)

                ' Épingler le buffer pour obtenir un pointeur
                Dim handle As GCHandle = GCHandle.Alloc(buffer, GCHandleType.Pinned)
                Dim bufferPtr As IntPtr = handle.AddrOfPinnedObject()

                ' Écrire les données dans le dataset
                Dim status As Integer = H5D.write(datasetId, stringType, 0, 0, 0, bufferPtr)
                ' The pin is released before the status is checked, so a failed write does not
                ' leave the buffer pinned when the exception is thrown.
                handle.Free()
                If status < 0 Then
                    Throw New Exception("Erreur lors de l'écriture des données dans le dataset.")
                End If

            Finally
                ' The dataset is closed before the outer Finally closes the dataspace and string
                ' type, so every handle opened here is released on each exit path.
                H5D.close(datasetId)
            End Try
        Finally
            H5S.close(spaceId)
            H5T.close(stringType)
        End Try
    End Sub

    ''' <summary>
    ''' Writes a 2D UInt16 array. .NET rectangular arrays are stored row-major and without gaps,
    ''' which matches HDF5's C ordering, so a 3x4 array maps to dims {3, 4} and its 12 values are
    ''' copied in place.
    ''' </summary>
    Sub hdf5_write_short_H5T_NATIVE_UINT16_2Darray(ByRef legroupId As Long, datasetname As String, letableau As UShort(,))
        Dim dims() As ULong = New ULong() {letableau.GetLength(0), letableau.GetLength(1)}
        Dim spaceId As Long = H5S.create_simple(2, dims, Nothing)
        Dim datasetId As Long = H5D.create(legroupId, datasetname, H5T.NATIVE_UINT16, spaceId)
        Dim handle As GCHandle = GCHandle.Alloc(letableau, GCHandleType.Pinned)
        Dim buffer As IntPtr = handle.AddrOfPinnedObject()
        H5D.write(datasetId, H5T.NATIVE_UINT16, 0, 0, 0, buffer)
        handle.Free()
        H5D.close(datasetId)
        H5S.close(spaceId)
    End Sub

    ''' <summary>
    ''' Int32 2D version of the same row-major write.
    ''' </summary>
    Sub hdf5_write_integer_H5T_NATIVE_INT_2Darray(ByRef legroupId As Long, datasetname As String, letableau As Int32(,))
        Dim dims() As ULong = New ULong() {letableau.GetLength(0), letableau.GetLength(1)}
        Dim spaceId As Long = H5S.create_simple(2, dims, Nothing)
        Dim datasetId As Long = H5D.create(legroupId, datasetname, H5T.NATIVE_INT, spaceId)
        Dim handle As GCHandle = GCHandle.Alloc(letableau, GCHandleType.Pinned)
        Dim buffer As IntPtr = handle.AddrOfPinnedObject()
        H5D.write(datasetId, H5T.NATIVE_INT, 0, 0, 0, buffer)
        handle.Free()
        H5D.close(datasetId)
        H5S.close(spaceId)
    End Sub

    ''' <summary>
    ''' Byte 2D version: each element is stored as UINT8.
    ''' </summary>
    Sub hdf5_write_byte_H5T_NATIVE_UINT8_2Darray(ByRef legroupId As Long, datasetname As String, letableau As Byte(,))
        Dim dims() As ULong = New ULong() {letableau.GetLength(0), letableau.GetLength(1)}
        Dim spaceId As Long = H5S.create_simple(2, dims, Nothing)
        Dim datasetId As Long = H5D.create(legroupId, datasetname, H5T.NATIVE_UINT8, spaceId)
        Dim handle As GCHandle = GCHandle.Alloc(letableau, GCHandleType.Pinned)
        Dim buffer As IntPtr = handle.AddrOfPinnedObject()
        H5D.write(datasetId, H5T.NATIVE_UINT8, 0, 0, 0, buffer)
        handle.Free()
        H5D.close(datasetId)
        H5S.close(spaceId)
    End Sub

    ''' <summary>
    ''' Single 2D version: each element is stored as a native float.
    ''' </summary>
    Sub hdf5_write_single_H5T_NATIVE_FLOAT_2Darray(ByRef legroupId As Long, datasetname As String, letableau As Single(,))
        Dim dims() As ULong = New ULong() {letableau.GetLength(0), letableau.GetLength(1)}
        Dim spaceId As Long = H5S.create_simple(2, dims, Nothing)
        Dim datasetId As Long = H5D.create(legroupId, datasetname, H5T.NATIVE_FLOAT, spaceId)
        Dim handle As GCHandle = GCHandle.Alloc(letableau, GCHandleType.Pinned)
        Dim buffer As IntPtr = handle.AddrOfPinnedObject()
        H5D.write(datasetId, H5T.NATIVE_FLOAT, 0, 0, 0, buffer)
        handle.Free()
        H5D.close(datasetId)
        H5S.close(spaceId)
    End Sub

    ''' <summary>
    ''' Double 2D version: each element is stored as a native double.
    ''' </summary>
    Sub hdf5_write_double_H5T_NATIVE_DOUBLE_2Darray(ByRef legroupId As Long, datasetname As String, letableau As Double(,))
        Dim dims() As ULong = New ULong() {letableau.GetLength(0), letableau.GetLength(1)}
        Dim spaceId As Long = H5S.create_simple(2, dims, Nothing)
        Dim datasetId As Long = H5D.create(legroupId, datasetname, H5T.NATIVE_DOUBLE, spaceId)
        Dim handle As GCHandle = GCHandle.Alloc(letableau, GCHandleType.Pinned)
        Dim buffer As IntPtr = handle.AddrOfPinnedObject()
        H5D.write(datasetId, H5T.NATIVE_DOUBLE, 0, 0, 0, buffer)
        handle.Free()
        H5D.close(datasetId)
        H5S.close(spaceId)
    End Sub

    ''' <summary>
    ''' Creates a 3D UINT16 dataset of patternW x patternH x nbpat and writes it one layer at a time
    ''' through WriteLayer16bits. The same layerData array is passed for every layer.
    ''' </summary>
    Public Sub write_patterns_16bits(ByRef legroupId As Long, datasetname As String, patternW As Integer, patternH As Integer, nbpat As Integer)

        ' Créer un espace de données 3D
        Dim dims() As ULong = New ULong() {patternW, patternH, nbpat}
        Dim spaceId As Long = H5S.create_simple(3, dims, Nothing)

        ' Créer un dataset pour les données
        Dim datasetId As Long = H5D.create(legroupId, datasetname, H5T.NATIVE_UINT16, spaceId)

        ' Créer un bloc de données pour une layer
        Dim blockDims() As ULong = New ULong() {patternW, patternH, 1}
        Dim layerData(patternW, patternH) As UInt16

        ' z runs from 0 to nbpat-1, so each index of the third axis is written exactly once. With
        ' nbpat = 0 the loop does not run.
        For z As Integer = 0 To nbpat - 1
            WriteLayer16bits(datasetId, layerData, blockDims, z)
        Next

        ' Fermer le dataset et l'espace de données
        H5D.close(datasetId)
        H5S.close(spaceId)

    End Sub

    ''' <summary>
    ''' 8-bit counterpart of write_patterns_16bits, using a UINT8 dataset and WriteLayer8bits.
    ''' </summary>
    Public Sub write_patterns_8bits(ByRef legroupId As Long, datasetname As String, patternW As Integer, patternH As Integer, nbpat As Integer)

        ' Créer un espace de données 3D
        Dim dims() As ULong = New ULong() {patternW, patternH, nbpat}
        Dim spaceId As Long = H5S.create_simple(3, dims, Nothing)

        ' Créer un dataset pour les données
        Dim datasetId As Long = H5D.create(legroupId, datasetname, H5T.NATIVE_UINT8, spaceId)

        ' Créer un bloc de données pour une layer
        Dim blockDims() As ULong = New ULong() {patternW, patternH, 1}
        Dim layerData(patternW, patternH) As Byte

        For z As Integer = 0 To nbpat - 1
            WriteLayer8bits(datasetId, layerData, blockDims, z)
        Next

        ' Fermer le dataset et l'espace de données
        H5D.close(datasetId)
        H5S.close(spaceId)

    End Sub

    ''' <summary>
    ''' Writes one slice at index zIndex of the third axis of a 3D dataset. blockDims must be
    ''' {width, height, 1} and must match the dataset's first two dimensions.
    ''' </summary>
    Public Sub WriteLayer8bits(datasetId As Long, layerData As Byte(,), blockDims() As ULong, zIndex As Integer)
        ' get_space returns a new copy of the dataset's file dataspace. The selection is made on
        ' this copy, and the copy is closed at the end of the call.
        Dim fileSpace As Long = H5D.get_space(datasetId)

        ' Sélectionner un bloc dans l'espace de fichier
        Dim offset() As ULong = New ULong() {0, 0, zIndex}
        ' The start is {0, 0, zIndex} and the count is blockDims, with stride and block left at
        ' their defaults. For blockDims {4, 3, 1} and zIndex 2, this selects elements
        ' [0..3][0..2][2].
        H5S.select_hyperslab(fileSpace, H5S.seloper_t.SET, offset, Nothing, blockDims, Nothing)

        ' Créer un espace de données mémoire pour le bloc
        Dim memSpace As Long = H5S.create_simple(3, blockDims, Nothing)

        ' Écrire les données
        Dim handle As GCHandle = GCHandle.Alloc(layerData, GCHandleType.Pinned)
        Dim buffer As IntPtr = handle.AddrOfPinnedObject()
        ' The memory space has the block's shape, so its element count equals that of the file
        ' selection, which the write requires.
        H5D.write(datasetId, H5T.NATIVE_UINT8, memSpace, fileSpace, 0, buffer)
        handle.Free()

        ' Fermer l'espace de données mémoire
        H5S.close(memSpace)
        ' Both dataspaces are closed here, but the dataset stays open because the caller owns it
        ' and writes further layers.
        H5S.close(fileSpace)
    End Sub

    ''' <summary>
    ''' UINT16 counterpart of WriteLayer8bits, with the same hyperslab selection.
    ''' </summary>
    Public Sub WriteLayer16bits(datasetId As Long, layerData As UInt16(,), blockDims() As ULong, zIndex As Integer)
        Dim fileSpace As Long = H5D.get_space(datasetId)

        ' Sélectionner un bloc dans l'espace de fichier
        Dim offset() As ULong = New ULong() {0, 0, zIndex}
        H5S.select_hyperslab(fileSpace, H5S.seloper_t.SET, offset, Nothing, blockDims, Nothing)

        ' Créer un espace de données mémoire pour le bloc
        Dim memSpace As Long = H5S.create_simple(3, blockDims, Nothing)

        ' Écrire les données
        Dim handle As GCHandle = GCHandle.Alloc(layerData, GCHandleType.Pinned)
        Dim buffer As IntPtr = handle.AddrOfPinnedObject()
        H5D.write(datasetId, H5T.NATIVE_UINT16, memSpace, fileSpace, 0, buffer)
        handle.Free()

        ' Fermer l'espace de données mémoire
        H5S.close(memSpace)
        H5S.close(fileSpace)
    End Sub

    ''' <summary>
    ''' Writes a 3D Single array slice by slice along its last axis. An array of 2x3x4 becomes a
    ''' dataset of dims {2, 3, 4} written in 4 layers.
    ''' </summary>
    Sub hdf5_write_single_H5T_NATIVE_FLOAT_3Darray(ByRef legroupId As Long, datasetname As String, letableau As Single(,,))

        Dim xdim = letableau.GetLength(0)
        Dim ydim = letableau.GetLength(1)
        Dim zdim = letableau.GetLength(2)

        Dim dims() As ULong = New ULong() {xdim, ydim, zdim}
        Dim spaceId As Long = H5S.create_simple(3, dims, Nothing)

        ' Créer un dataset pour les données
        Dim datasetId As Long = H5D.create(legroupId, datasetname, H5T.NATIVE_FLOAT, spaceId)

        ' Créer un bloc de données pour une layer
        Dim blockDims() As ULong = New ULong() {xdim, ydim, 1}
        ' The bounds are dimension minus one, because VB array declarations give upper bounds. The
        ' buffer therefore holds exactly xdim*ydim values.
        Dim layerData(xdim - 1, ydim - 1) As Single

        ' In row-major order the last index changes fastest, so the values of one z slice are
        ' spread through letableau. They are copied into a separate contiguous buffer first.
        For z As Integer = 0 To zdim - 1
            For x = 0 To xdim - 1
                For y = 0 To ydim - 1
                    ' Element (x, y, z) goes to layerData(x, y). The buffer's row-major layout
                    ' then matches the {xdim, ydim, 1} memory space.
                    layerData(x, y) = letableau(x, y, z)
                Next
            Next
            ' The same buffer is refilled and reused for each z, and each write reads it in full
            ' before the next pass overwrites it.
            WriteLayer_single(datasetId, layerData, blockDims, z)
        Next

        ' Fermer le dataset et l'espace de données
        H5D.close(datasetId)
        H5S.close(spaceId)

    End Sub

    ''' <summary>
    ''' Single counterpart of WriteLayer8bits: it selects slice zIndex and writes it as native
    ''' floats.
    ''' </summary>
    Public Sub WriteLayer_single(datasetId As Long, layerData As Single(,), blockDims() As ULong, zIndex As Integer)
        Dim fileSpace As Long = H5D.get_space(datasetId)

        ' Sélectionner un bloc dans l'espace de fichier
        Dim offset() As ULong = New ULong() {0, 0, zIndex}
        H5S.select_hyperslab(fileSpace, H5S.seloper_t.SET, offset, Nothing, blockDims, Nothing)

        ' Créer un espace de données mémoire pour le bloc
        Dim memSpace As Long = H5S.create_simple(3, blockDims, Nothing)

        ' Écrire les données
        Dim handle As GCHandle = GCHandle.Alloc(layerData, GCHandleType.Pinned)
        Dim buffer As IntPtr = handle.AddrOfPinnedObject()
        H5D.write(datasetId, H5T.NATIVE_FLOAT, memSpace, fileSpace, 0, buffer)
        handle.Free()

        ' Fermer l'espace de données mémoire
        H5S.close(memSpace)
        H5S.close(fileSpace)
    End Sub

    ''' <summary>
    ''' Stores a list of bitmaps as a 4D UCHAR dataset of frame x row x column x RGB. Two 640x480
    ''' images give dims {2, 480, 640, 3}.
    ''' </summary>
    Sub write_imagelist(ByRef legroupId As Long, datasetname As String, limagelist As List(Of Bitmap))
        Dim xdim = 0
        Dim ydim = 0
        Dim zdim = limagelist.Count
        ' Only the first image sets the frame size, so later images are expected to have the same
        ' width and height. An empty list throws on limagelist(0), and if the first entry is
        ' Nothing nothing is written.
        If limagelist(0) IsNot Nothing Then
            xdim = limagelist(0).Width
            ydim = limagelist(0).Height
            zdim = limagelist.Count

            ' Define dataspace for the dataset
            Dim dims() As ULong = New ULong() {zdim, ydim, xdim, 3}
            Dim spaceId As Long = H5S.create_simple(4, dims, Nothing)

            ' Create a dataset to store the image data
            Dim datasetId As Long = H5D.create(legroupId, datasetname, H5T.NATIVE_UCHAR, spaceId)

            ' Write the binary image data to the dataset
            For i2 = 0 To zdim - 1
                Public_Functions.active_PGB(i2, zdim - 1, I_Step_G, N_Step_G)
                ' Each frame is copied into a new Bitmap and flattened to row-major R, G, B bytes,
                ' giving width*height*3 bytes per frame, which matches the slab.
                Dim lbyteArray As Byte() = ImageToByteArray(New Bitmap(limagelist(i2)))

                Dim slab As Long = H5S.create_simple(4, New ULong() {1, ydim, xdim, 3}, Nothing)

                ' The offset on the first axis selects frame i2. The rest of the selection spans
                ' the whole frame.
                Dim offset() As ULong = New ULong() {i2, 0, 0, 0}
                Dim dimich() As ULong = New ULong() {1, ydim, xdim, 3}

                ' The selection is made on the dataset's own dataspace handle and is replaced by
                ' SET on every pass, so each write targets only the current frame.
                H5S.select_hyperslab(spaceId, H5S.seloper_t.SET, offset, Nothing, dimich, Nothing)
                Dim handle As GCHandle = GCHandle.Alloc(lbyteArray, GCHandleType.Pinned)
                ' The memory space slab has shape {1, ydim, xdim, 3}, the same element count as
                ' the file selection.
                H5D.write(datasetId, H5T.NATIVE_UCHAR, slab, spaceId, 0, handle.AddrOfPinnedObject())
                handle.Free()

                H5S.close(slab)
            Next

            ' Clean up
            H5D.close(datasetId)
            H5S.close(spaceId)
        End If
    End Sub

    ''' <summary>
    ''' Opens a file read-only and adds to listeDesGroupes the name of each link under groupPath
    ''' that resolves to a group, in increasing name order. The list is filled in place.
    ''' </summary>
    Sub ListerGroupesRacineHDF5(fileName As String, groupPath As String, ByRef listeDesGroupes As List(Of String))
        Dim fileId As Long
        Dim groupId As Long

        ' Open the file
        fileId = HDF5Compat.H5FOpenUTF8(fileName, H5F.ACC_RDONLY, H5P.DEFAULT)
        ' A failed open has no handles to release, so the method throws at once.
        If fileId < 0 Then
            Throw New Exception("Erreur lors de l'ouverture du fichier.")
        End If

        ' Open the root group
        groupId = H5G.open(fileId, groupPath)
        If groupId < 0 Then
            ' The file is released through H5_CloseAllObjects before throwing, so a bad group path
            ' does not leave the file open.
            H5_CloseAllObjects(fileId)
            Throw New Exception("Erreur lors de l'ouverture du groupe racine.")
        End If
        MsgBox("_33")
        ' Iterate over the group's contents
        H5L.iterate(groupId, H5.index_t.NAME, H5.iter_order_t.INC, 0, AddressOf LinkCallback, GCHandle.ToIntPtr(GCHandle.Alloc(listeDesGroupes)))
        MsgBox("_34")
        ' Close the group and file
        H5G.close(groupId)
        ' The group is closed directly and the file through H5_CloseAllObjects, the same way as on
        ' the error path.
        H5_CloseAllObjects(fileId)
    End Sub

    ''' <summary>
    ''' Returns the name of each link directly under the root, of any object type, in the library's
    ''' native index order. If alphanum is set, the names are sorted by their leading number.
    ''' </summary>
    Public Function ListRootGroups(filePath As String, Optional alphanum As Boolean = False) As List(Of String)
        Dim groups As New List(Of String)()

        ' The file is opened read-only, as it is only read.
        Dim fileId As Long = HDF5Compat.H5FOpenUTF8(filePath, H5F.ACC_RDONLY, H5P.DEFAULT)
        If fileId < 0 Then
            Throw New Exception("Impossible d'ouvrir le fichier HDF5.")
        End If

        Try
            Dim rootId As Long = H5G.open(fileId, "/")
            Dim idx As ULong = 0
            Dim myiterator As New H5L.iterate_t(AddressOf IterateCallback)
            ' IterateCallback recovers the groups list from the GCHandle pointer given as operator
            ' data and adds each link name to it.
            H5L.iterate(rootId, H5.index_t.NAME, H5.iter_order_t.NATIVE, idx, myiterator, GCHandle.ToIntPtr(GCHandle.Alloc(groups)))
            H5G.close(rootId)
        Finally
            ' The Finally closes the file even if opening the root group or iterating throws.
            H5_CloseAllObjects(fileId)
        End Try

        ' The sort compares numeric prefixes, so "2_b" comes before "10_a", whereas an ordinal
        ' sort would put "10_a" first. Names without a leading number all compare as 0.
        If alphanum Then groups.Sort(Function(a, b) ExtractNumber(a).CompareTo(ExtractNumber(b)))
        Return groups
    End Function

    ''' <summary>
    ''' Returns the integer formed by the digits at the start of s. "12_x" gives 12, "x12" gives 0,
    ''' and a digit run too large for Integer makes Parse throw OverflowException.
    ''' </summary>
    Public Function ExtractNumber(s As String) As Integer
        Dim match As Match = Regex.Match(s, "^\d+")
        If match.Success Then
            Return Integer.Parse(match.Value)
        Else
            Return 0
        End If
    End Function

    ''' <summary>
    ''' H5L.iterate callback used by ListRootGroups. It adds every link name to the list passed as
    ''' operator data, without checking the object type.
    ''' </summary>
    Private Function IterateCallback(groupId As Long, name As IntPtr, ByRef info As H5L.info_t, op_data As IntPtr) As Integer
        Dim groups As List(Of String) = CType(GCHandle.FromIntPtr(op_data).Target, List(Of String))
        Dim name_str As String = Marshal.PtrToStringAnsi(name)
        groups.Add(name_str)
        ' A zero return tells H5L.iterate to go on to the next link.
        Return 0
    End Function

    ''' <summary>
    ''' Returns one more than the largest number found before the first underscore of any name. For
    ''' {"0_a", "3_b", "1_c"} it returns 4, and names without an underscore are skipped.
    ''' </summary>
    Public Function get_last_number_listgroup(listdesgroup As List(Of String)) As Integer
        Dim max_n As Integer
        max_n = -1
        For Each s As String In listdesgroup
            ' Only names that contain "_" reach the assignment below. If none do, the function
            ' returns Integer's default value, 0.
            Dim index As Integer = s.IndexOf("_")
            If index > -1 Then
                Dim number As String = s.Substring(0, index)
                ' CInt throws InvalidCastException when the prefix before the underscore is not
                ' numeric.
                Dim n = CInt(number)
                If n > max_n Then max_n = n
                ' The return value is reassigned after each matching name, so it ends up as the
                ' final maximum plus one.
                get_last_number_listgroup = max_n + 1
            End If
        Next
    End Function

    ''' <summary>
    ''' Same as ListerGroupesRacineHDF5, except that it uses a file handle the caller already opened
    ''' and leaves that file open when it succeeds.
    ''' </summary>
    Sub ListerGroupesRacineHDF5_id(fileId As Long, groupPath As String, ByRef listeDesGroupes As List(Of String))
        Dim groupId As Long

        If fileId < 0 Then
            Throw New Exception("Erreur lors de l'ouverture du fichier.")
        End If

        ' Open the root group
        groupId = H5G.open(fileId, groupPath)
        If groupId < 0 Then
            ' On failure the caller's file is released through H5_CloseAllObjects before throwing,
            ' so the caller must not use fileId afterwards.
            H5_CloseAllObjects(fileId)
            Throw New Exception("Erreur lors de l'ouverture du groupe racine.")
        End If

        ' Iterate over the group's contents
        H5L.iterate(groupId, H5.index_t.NAME, H5.iter_order_t.INC, 0, AddressOf LinkCallback, GCHandle.ToIntPtr(GCHandle.Alloc(listeDesGroupes)))

        ' Close the group
        H5G.close(groupId)

    End Sub

    ''' <summary>
    ''' H5L.iterate callback that looks up each link's object type by name and adds the name only
    ''' when it is a group, so datasets and other object types are left out.
    ''' </summary>
    Function LinkCallback(groupId As Long, name As IntPtr, ByRef info As H5L.info_t, op_data As IntPtr) As Integer
        Dim objectName As String = Marshal.PtrToStringAnsi(name)
        Dim ObjInfo As New H5O.info_t
        ' Obtenir le type de l'objet
        H5O.get_info_by_name(groupId, objectName, ObjInfo)

        ' Vérifier si c'est un groupe
        If ObjInfo.type = H5O.type_t.GROUP Then
            ' The list is recovered from the GCHandle whose pointer was passed as operator data,
            ' so it is the same list object the caller holds.
            Dim groupNames As List(Of String) = CType(GCHandle.FromIntPtr(op_data).Target, List(Of String))
            groupNames.Add(objectName)
        End If

        Return 0 ' Continuer l'itération
    End Function

    ''' <summary>
    ''' Shows a modal error dialog that names the dataset that failed to read. The project
    ''' MessageBox class builds it from its text, two flags and a title.
    ''' </summary>
    Private Sub affichemessagemandatory(datasetname As String)
        Dim lenom As String
        Dim result As DialogResult

        lenom = "Error during the reading of '" & datasetname & "'dataset"
        ' The closing quote is followed directly by "dataset", so the message reads 'name'dataset.
        Dim Acallerprint As New MessageBox(lenom, False, False, "echec")
        result = Acallerprint.ShowDialog()
        If result = DialogResult.Yes Then
        ElseIf result = DialogResult.No Then
        End If
    End Sub

    ''' <summary>
    ''' Counts the datasets linked directly in groupName. Objects in nested groups are not counted.
    ''' </summary>
    Public Function CountDatasetsInGroup(filePath As String, groupName As String) As Integer
        ' Ouvrir le fichier HDF5
        Dim fileId As Long = HDF5Compat.H5FOpenUTF8(filePath, H5F.ACC_RDONLY, H5P.DEFAULT)
        If fileId < 0 Then
            Throw New Exception("Failed to open HDF5 file.")
        End If

        ' Ouvrir le groupe spécifié
        Dim groupId As Long = H5G.open(fileId, groupName)
        ' As in the listing routines, the file is closed before throwing when the group cannot be
        ' opened.
        If groupId < 0 Then
            H5_CloseAllObjects(fileId)
            Throw New Exception($"Failed to open group: {groupName}")
        End If

        ' Compter les datasets
        Dim datasetCount As Integer = CountDatasetsInGroupId(groupId)

        ' Fermer le groupe et le fichier
        H5G.close(groupId)
        H5_CloseAllObjects(fileId)

        Return datasetCount
    End Function

    ''' <summary>
    ''' Goes through the group's links by index in increasing name order, reads each link's name,
    ''' looks up the object type by that name, and counts those that are datasets.
    ''' </summary>
    Private Function CountDatasetsInGroupId(groupId As Long) As Integer
        Dim datasetCount As Integer = 0
        Dim groupInfo As New H5G.info_t()

        ' Obtenir les informations sur le groupe
        H5G.get_info(groupId, groupInfo)

        ' Parcourir les liens dans le groupe
        For i As Integer = 0 To groupInfo.nlinks - 1
            ' A new 256-character buffer is made for each link, and its capacity is passed to the
            ' library as the name buffer size.
            Dim objNameBuffer As New StringBuilder(256)
            Dim buffer_size As Integer = objNameBuffer.Capacity

            ' Obtenir le nom de l'objet
            H5L.get_name_by_idx(groupId, ".", H5.index_t.NAME, H5.iter_order_t.INC, CType(i, ULong), objNameBuffer, New IntPtr(buffer_size), 0)

            ' Obtenir les informations sur l'objet
            Dim objInfo As New H5O.info_t()
            ' The type is looked up by name relative to groupId, so the index gives the name and
            ' the name gives the object info.
            H5O.get_info_by_name(groupId, objNameBuffer.ToString(), objInfo)

            ' Vérifier si l'objet est un dataset
            If objInfo.type = H5O.type_t.DATASET Then
                ' Only DATASET objects add to the count. Groups and named datatypes are passed
                ' over.
                datasetCount += 1
            End If
        Next

        Return datasetCount
    End Function

    ''' <summary>
    ''' Accepts only variable-length string datasets and returns only the first element. The read
    ''' covers the whole dataspace, so room for one pointer per element is allocated to receive it.
    ''' </summary>
    Public Function ReadStringFromDataset(fileId As Long, datasetPath As String) As String
        ' Ouvrir le dataset
        Dim datasetId As Long = H5D.open(fileId, datasetPath)

        ' The Try is placed after the open so that the dataset is closed on every exit, including
        ' the type-check exception.
        Try
            ' Obtenir le type du dataset
            Dim typeId As Long = H5D.get_type(datasetId)
            ' is_variable_str returns 0 for fixed-length or non-string types, and those are
            ' rejected before any memory is allocated.
            If H5T.is_variable_str(typeId) = 0 Then
                Throw New Exception("Le dataset n'est pas de type chaîne de caractères.")
            End If

            ' Obtenir l'espace de données
            Dim spaceId As Long = H5D.get_space(datasetId)

            ' Préparer un buffer pour les données
            Dim buffer As IntPtr = Marshal.AllocHGlobal(Marshal.SizeOf(GetType(IntPtr)) * CInt(H5S.get_simple_extent_npoints(spaceId)))

            ' Lire les données
            Dim status As Integer = H5D.read(datasetId, typeId, 0, 0, 0, buffer)

            ' Vérifier si la lecture a réussi
            If status < 0 Then
                ' This exception skips the reclaim and free steps below and goes straight to the
                ' Finally.
                Throw New Exception("Erreur lors de la lecture du dataset.")
            End If

            ' Convertir le buffer en chaîne de caractères
            Dim result As String = ReadCString(Marshal.ReadIntPtr(buffer))

            ' Libérer les ressources
            H5D.vlen_reclaim(typeId, spaceId, 0, buffer)
            ' vlen_reclaim runs first because it reads the string pointers stored in buffer in
            ' order to free the library-allocated strings. The pointer array itself is freed after
            ' that.
            Marshal.FreeHGlobal(buffer)

            ' With 3 elements on a 64-bit process, the buffer was 3 * 8 = 24 bytes, and only the
            ' first pointer's string is returned.
            Return result
        Finally
            ' Fermer le dataset
            H5D.close(datasetId)
        End Try
    End Function

    ''' <summary>
    ''' Reads bytes from ptr up to the first zero byte and decodes them as ASCII, so bytes above 127
    ''' become '?'. A null first byte gives an empty string.
    ''' </summary>
    Private Function ReadCString(ptr As IntPtr) As String
        Dim bytes As New List(Of Byte)()
        Dim i As Integer = 0
        While Marshal.ReadByte(ptr, i) <> 0
            bytes.Add(Marshal.ReadByte(ptr, i))
            i += 1
        End While
        ' The terminating zero is not added to the list, so it does not appear in the result.
        Return System.Text.Encoding.ASCII.GetString(bytes.ToArray())
    End Function

    ''' <summary>
    ''' Turns row-major R, G, B byte triples into a bitmap with full alpha. It reverses
    ''' ImageToByteArray and needs at least width*height*3 bytes.
    ''' </summary>
    Private Function ByteArrayToBitmap(imageData As Byte(), width As Integer, height As Integer) As Bitmap
        Dim bmp As New Bitmap(width, height)
        Dim index As Integer = 0
        For y As Integer = 0 To height - 1
            For x As Integer = 0 To width - 1
                Dim r As Byte = imageData(index)
                Dim g As Byte = imageData(index + 1)
                Dim b As Byte = imageData(index + 2)
                ' index steps by 3 for each pixel, so for width 2 the pixel (x=1, y=0) is read
                ' from bytes 3 to 5.
                Dim color As Color = color.FromArgb(r, g, b)
                bmp.SetPixel(x, y, color)
                index += 3
            Next
        Next
        Return bmp
    End Function

    ''' <summary>
    ''' Flattens a bitmap into row-major R, G, B bytes and drops alpha. This is the layout
    ''' write_imagelist's slabs expect.
    ''' </summary>
    Function ImageToByteArray(image As Bitmap) As Byte()
        Dim width As Integer = image.Width
        Dim height As Integer = image.Height
        ' The upper bound is width*height*3 - 1, so a 2x2 image gives exactly 12 bytes.
        Dim byteArray As Byte() = New Byte(width * height * 3 - 1) {}

        Dim index As Integer = 0
        For y As Integer = 0 To height - 1
            For x As Integer = 0 To width - 1
                Dim pixel As Color = image.GetPixel(x, y)
                byteArray(index) = pixel.R
                index += 1
                byteArray(index) = pixel.G
                index += 1
                byteArray(index) = pixel.B
                index += 1
            Next
        Next

        Return byteArray
    End Function

End Module

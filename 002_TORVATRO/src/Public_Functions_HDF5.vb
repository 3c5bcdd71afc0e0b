' Reads values from an HDF5 file through HDF5DotNet: single numbers, a string, a colour, and 2D
' grids rebuilt from flat or column datasets. Every function follows the same sequence. It opens
' the dataset at the given path under a caller-supplied file or group, uses its dataspace to size
' a managed array, and wraps that array in an H5Array. It then reads with the dataset's own stored
' type and closes the type, dataspace and dataset. The file or group id is never closed here, so
' several reads can share it.
Imports HDF5DotNet
Imports System.Runtime.InteropServices

Module Public_Functions_HDF5

    '----------------------------------------------------------------
    ' Remplir une variable depuis le fichier h5
    Function H5_va_chercher_un_single(fileId As H5FileOrGroupId, lechemin As String) As Single

        ' récupérer DataSpace
        Dim dataSet As H5DataSetId = H5D.open(fileId, lechemin)
        Dim DataSpace As H5DataSpaceId = H5D.getSpace(dataSet)

        ' Nombre d'éléments à lire
        Dim Nelem(0) As Long
        ' The returned dimensions array replaces the one-element array declared above; only its
        ' first dimension sizes the buffer.
        Nelem = H5S.getSimpleExtentDims(DataSpace)

        '  Lire les datas
        Dim data(Nelem(0) - 1) As Single
        Dim H5data As New H5Array(Of Single)(data)
        Dim H5DataType As H5DataTypeId = H5D.getType(dataSet)

        ' The dataset's own stored type is given as the memory type, so values are copied without
        ' conversion into the Single buffer.
        H5D.read(dataSet, H5DataType, H5data)
        H5T.close(H5DataType)
        H5S.close(DataSpace)
        H5D.close(dataSet)

        ' Only the first element is returned, whatever the dataset's length.
        Return data(0)

    End Function
    Function H5_va_chercher_un_integer(fileId As H5FileOrGroupId, lechemin As String) As Single

        ' récupérer DataSpace
        Dim dataSet As H5DataSetId = H5D.open(fileId, lechemin)
        Dim DataSpace As H5DataSpaceId = H5D.getSpace(dataSet)

        ' Nombre d'éléments à lire
        Dim Nelem(0) As Long
        Nelem = H5S.getSimpleExtentDims(DataSpace)

        '  Lire les datas
        Dim data(Nelem(0) - 1) As Integer
        Dim H5data As New H5Array(Of Integer)(data)
        Dim H5DataType As H5DataTypeId = H5D.getType(dataSet)

        H5D.read(dataSet, H5DataType, H5data)
        H5T.close(H5DataType)
        H5S.close(DataSpace)
        H5D.close(dataSet)

        Return data(0)

    End Function
    Function H5_va_chercher_un_string(fileId As H5FileOrGroupId, lechemin As String) As String

        Dim String_a_lire As String = ""

        ' récupérer DataSpace
        Dim dataSet As H5DataSetId = H5D.open(fileId, lechemin)
        Dim DataSpace As H5DataSpaceId = H5D.getSpace(dataSet)
        Dim Nelem As Integer

        ' Nombre d'éléments à lire
        Nelem = H5S.getSimpleExtentNPoints(DataSpace)

        '  Lire les datas
        Dim data(Nelem - 1) As IntPtr
        ' Each element is read as a pointer to a C string, the layout HDF5 uses for
        ' variable-length strings.
        Dim H5data As New H5Array(Of IntPtr)(data)
        Dim H5DataType As H5DataTypeId = H5D.getType(dataSet)

        H5D.read(dataSet, H5DataType, H5data)

        For i = 0 To Nelem - 1
            ' Each pointer is decoded as ANSI text; the loop overwrites the result each time, so
            ' the returned value is the last element's string.
            String_a_lire = Marshal.PtrToStringAnsi(data(i))
        Next
        H5T.close(H5DataType)
        H5S.close(DataSpace)
        H5D.close(dataSet)

        Return String_a_lire

    End Function

    Function H5_va_chercher_un_single_dans_un_tableau_en_colonne(fileId As H5FileOrGroupId, lechemin As String, indice As Integer) As Single

        ' récupérer DataSpace
        Dim dataSet As H5DataSetId = H5D.open(fileId, lechemin)
        Dim DataSpace As H5DataSpaceId = H5D.getSpace(dataSet)

        ' Nombre d'éléments à lire
        Dim N() As Long
        N = H5S.getSimpleExtentDims(DataSpace)

        '  Lire les datas
        Dim data(N(0) - 1, N(1) - 1) As Single
        Dim H5data As New H5Array(Of Single)(data)
        Dim H5DataType As H5DataTypeId = H5D.getType(dataSet)

        H5D.read(dataSet, H5DataType, H5data)
        H5T.close(H5DataType)
        H5S.close(DataSpace)
        H5D.close(dataSet)

        ' Returns the first row's entry at column indice, so indice must be below N(1).
        Return data(0, indice)

    End Function

    Function H5_va_chercher_une_couleur(fileId As H5FileOrGroupId, lechemin As String) As Color

        ' récupérer DataSpace
        Dim dataSet As H5DataSetId = H5D.open(fileId, lechemin)
        Dim DataSpace As H5DataSpaceId = H5D.getSpace(dataSet)

        ' Nombre d'éléments à lire
        Dim N() As Long
        N = H5S.getSimpleExtentDims(DataSpace)

        '  Lire les datas
        Dim data(N(0) - 1, N(1) - 1) As Byte
        Dim H5data As New H5Array(Of Byte)(data)
        Dim H5DataType As H5DataTypeId = H5D.getType(dataSet)

        H5D.read(dataSet, H5DataType, H5data)
        H5T.close(H5DataType)
        H5S.close(DataSpace)
        H5D.close(dataSet)

        ' The first three bytes of the first row become red, green and blue, with alpha fixed at
        ' 255 (opaque); the dataset therefore needs at least three columns.
        Return Color.FromArgb(255, data(0, 0), data(0, 1), data(0, 2))

    End Function
    ''' <summary>
    ''' Reads the dataset into a Byte buffer and widens each byte to Single in the returned grid.
    ''' </summary>
    Function H5_tableau_1D_Integer_To_Tableau_2D_single(fileId As H5FileOrGroupId, lechemin As String, Xsize As Integer, Ysize As Integer) As Array

        ' initialisation
        Dim tableau2D(Xsize - 1, Ysize - 1) As Single
        Dim x As Integer = 0

        ' récupérer DataSpace
        Dim dataSet As H5DataSetId = H5D.open(fileId, lechemin)
        Dim DataSpace As H5DataSpaceId = H5D.getSpace(dataSet)

        ' Nombre d'éléments à lire
        Dim Nelem(0) As Long
        Nelem = H5S.getSimpleExtentDims(DataSpace)

        ' Lire les datas
        Dim tableau1D(Nelem(0) - 1) As Byte
        Dim H5data As New H5Array(Of Byte)(tableau1D)
        Dim H5DataType As H5DataTypeId = H5D.getType(dataSet)

        H5D.read(dataSet, H5DataType, H5data)
        H5T.close(H5DataType)
        H5S.close(DataSpace)
        H5D.close(dataSet)

        ' convertir
        For i = 0 To Ysize - 1
            For j = 0 To Xsize - 1
                x = i * Xsize + j
                ' The flat data is row-major with Xsize values per row: with Xsize 3, element 5 (i
                ' = 1, j = 2) lands at tableau2D(2, 1); the dataset must hold at least Xsize ×
                ' Ysize values.
                tableau2D(j, i) = tableau1D(x)
            Next j
        Next i

        ' The result is typed as Array; its runtime type is Single(,) sized Xsize by Ysize.
        Return tableau2D

    End Function

    ''' <summary>
    ''' Same flattening as the byte variant, with the data read directly as Single.
    ''' </summary>
    Function H5_tableau_1D_single_To_Tableau_2D_single(fileId As H5FileOrGroupId, lechemin As String, Xsize As Integer, Ysize As Integer) As Array

        ' initialisation
        Dim tableau2D(Xsize - 1, Ysize - 1) As Single
        Dim x As Integer = 0

        ' récupérer DataSpace
        Dim dataSet As H5DataSetId = H5D.open(fileId, lechemin)
        Dim DataSpace As H5DataSpaceId = H5D.getSpace(dataSet)

        ' Nombre d'éléments à lire
        Dim Nelem(0) As Long
        Nelem = H5S.getSimpleExtentDims(DataSpace)

        ' Lire les datas
        Dim tableau1D(Nelem(0) - 1) As Single
        Dim H5data As New H5Array(Of Single)(tableau1D)
        Dim H5DataType As H5DataTypeId = H5D.getType(dataSet)

        H5D.read(dataSet, H5DataType, H5data)
        H5T.close(H5DataType)
        H5S.close(DataSpace)
        H5D.close(dataSet)

        ' convertir
        For i = 0 To Ysize - 1
            For j = 0 To Xsize - 1
                x = i * Xsize + j
                tableau2D(j, i) = tableau1D(x)
            Next j
        Next i

        Return tableau2D

    End Function

    ''' <summary>
    ''' Rebuilds a grid from one column of a 2D dataset: rows 0 to Xsize × Ysize - 1 of column
    ''' indice fill the grid in the same row-major order.
    ''' </summary>
    Function H5_tableau_1D_single_en_colonne_To_Tableau_2D_single(fileId As H5FileOrGroupId, lechemin As String, indice As Integer, Xsize As Integer, Ysize As Integer) As Array

        ' initialisation
        Dim tableau2D(Xsize - 1, Ysize - 1) As Single
        Dim x As Integer = 0

        ' récupérer DataSpace
        Dim dataSet As H5DataSetId = H5D.open(fileId, lechemin)
        Dim DataSpace As H5DataSpaceId = H5D.getSpace(dataSet)

        ' Nombre d'éléments à lire
        Dim N() As Long
        N = H5S.getSimpleExtentDims(DataSpace)

        '  Lire les datas
        Dim tableau1D(N(0) - 1, N(1) - 1) As Single
        Dim H5data As New H5Array(Of Single)(tableau1D)
        Dim H5DataType As H5DataTypeId = H5D.getType(dataSet)

        H5D.read(dataSet, H5DataType, H5data)
        H5T.close(H5DataType)
        H5S.close(DataSpace)
        H5D.close(dataSet)

        ' convertir
        For i = 0 To Ysize - 1
            For j = 0 To Xsize - 1
                x = i * Xsize + j
                ' Row x of the dataset supplies cell (j, i), so the dataset needs at least Xsize ×
                ' Ysize rows and more than indice columns.
                tableau2D(j, i) = tableau1D(x, indice)
            Next j
        Next i

        Return tableau2D

    End Function

End Module

' Shows the contents of an HDF5 file in WinForms controls. A recursive walk fills a TreeView with
' the file's groups and datasets. A reader opens one dataset by path, classifies its element type
' and rank, and shows it as a label value, a grid table or an image stepper. Each public entry
' point opens the file by path and ends in H5_CloseAllObjects, which closes every identifier the
' library still reports open on that file and then the file itself, so no handle is kept between
' calls. IsHDF5Type matches a datatype's class, size and sign, and delete_un_group removes one
' link by name.
Imports HDF.PInvoke

Module h5_function_viewer
    Dim filePath As String = ""
    Dim pathonly As String = ""

    ''' <summary>
    ''' Clears the tree, then adds a single root node labelled "/" plus filename_sans_ext and fills
    ''' it from the file's root group. If the open returns a negative id, the tree is left empty and
    ''' nothing else runs. The file is opened read-write even though this only reads.
    ''' </summary>
    Public Sub ListHDF5NodesToTreeView(filePath As String, treeView As TreeView)
        treeView.Nodes.Clear()

        Dim fileId As Long = HDF5Compat.H5FOpenUTF8(filePath, HDF.PInvoke.H5F.ACC_RDWR, HDF.PInvoke.H5P.DEFAULT)
        If fileId >= 0 Then
            Dim rootNode As TreeNode = treeView.Nodes.Add("/" & ModulepublicDeclarations.H5TORVATRO_File_Info.filename_sans_ext)

            ' The file id is passed as the group id, so the walk starts at the root group.
            ' groupName is only extended on each recursion and is never used for a lookup.
            TraverseGroupToTreeView(fileId, "/" & ModulepublicDeclarations.H5TORVATRO_File_Info.filename_sans_ext, rootNode)

            ' Runs after the whole walk, so any group ids still open are closed together with the
            ' file.
            H5_CloseAllObjects(fileId)
        End If
    End Sub

    ''' <summary>
    ''' Adds one child node per link of the group, in increasing name order, and recurses
    ''' depth-first into subgroups so the tree mirrors the hierarchy. Datasets are shown in bold
    ''' green-yellow. Every other object keeps the regular white style.
    ''' </summary>
    Private Sub TraverseGroupToTreeView(groupId As Long, groupName As String, parentNode As TreeNode)
        Dim info As New HDF.PInvoke.H5G.info_t
        HDF.PInvoke.H5G.get_info(groupId, info)

        ' The guard is needed because nlinks is unsigned: for an empty group, nlinks - 1 would
        ' underflow instead of producing an empty loop.
        If info.nlinks <> 0 Then
            For i As ULong = 0 To CULng(info.nlinks - 1)
                ' Both the buffer capacity and the size passed to the call are 256, so a link name
                ' is limited to what fits in that buffer.
                Dim memberNameSize As New IntPtr(256)
                Dim memberName As New Text.StringBuilder(256)

                HDF.PInvoke.H5L.get_name_by_idx(groupId, ".", HDF.PInvoke.H5.index_t.NAME, HDF.PInvoke.H5.iter_order_t.INC, i, memberName, memberNameSize, HDF.PInvoke.H5P.DEFAULT)

                Dim objName As String = memberName.ToString()

                Dim objInfo As New HDF.PInvoke.H5O.info_t
                ' Lookup is relative to groupId, so the bare link name is enough at every depth of
                ' the recursion.
                HDF.PInvoke.H5O.get_info_by_name(groupId, objName, objInfo)

                Dim childNode As TreeNode = parentNode.Nodes.Add(objName)

                childNode.ForeColor = Color.GhostWhite

                childNode.NodeFont = New Font("Segoe UI", 8, FontStyle.Regular)

                ' Each subgroup is opened, walked and closed before the next sibling is read, so
                ' at most one group id per nesting level is open at a time.
                If objInfo.type = HDF.PInvoke.H5O.type_t.GROUP Then
                    Dim subGroupId As Long = HDF.PInvoke.H5G.open(groupId, objName)

                    TraverseGroupToTreeView(subGroupId, groupName & "/" & objName, childNode)

                    HDF.PInvoke.H5G.close(subGroupId)
                ElseIf objInfo.type = HDF.PInvoke.H5O.type_t.DATASET Then
                    childNode.ForeColor = Color.GreenYellow
                    childNode.NodeFont = New Font("Segoe UI", 8, FontStyle.Bold)
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' FullPath joins the node labels with the TreeView's PathSeparator and starts with the root
    ''' label "/" plus the file name. Nodes added by this module carry no " [Dataset]" suffix, so
    ''' for them the result is FullPath unchanged.
    ''' </summary>
    Public Function GetFullPathFromNode(node As TreeNode) As String
        Return node.FullPath.Replace(" [Dataset]", "")
    End Function

    ''' <summary>
    ''' Hides every optional control first, then opens the file and the dataset and chooses a
    ''' display from the rank and element type. Rank 0, or a 1-D dataset of one element, goes to the
    ''' label as a single value. Longer 1-D and 2-D data fill the grid and put a summary in the
    ''' label. Rank 4 is read as a list of bitmaps that the numeric selector steps through. Rank 3
    ''' or above 4 leaves every control hidden.
    ''' </summary>
    Public Sub ReadDatasetAndDisplay_main(datasetPath As String, filePath As String, lelabel As Label, Optional ladatagrid As DataGridView = Nothing, Optional laPBimage As PictureBox = Nothing, Optional leNUDimage As NumericUpDown = Nothing)
        If ladatagrid IsNot Nothing Then ladatagrid.Visible = False
        If laPBimage IsNot Nothing Then laPBimage.Visible = False
        If leNUDimage IsNot Nothing Then leNUDimage.Visible = False

        ' On a failed open, H5_CloseAllObjects returns at once for the negative id, so the sub
        ' simply exits.
        Dim fileId As Long = HDF5Compat.H5FOpenUTF8(filePath, HDF.PInvoke.H5F.ACC_RDWR, HDF.PInvoke.H5P.DEFAULT)
        If fileId < 0 Then
            H5_CloseAllObjects(fileId)
            Exit Sub
        End If

        ' This failure path runs before the Try, so it closes the file itself rather than relying
        ' on the Finally.
        Dim datasetId As Long = HDF.PInvoke.H5D.open(fileId, datasetPath)
        If datasetId < 0 Then
            H5_CloseAllObjects(fileId)
            Exit Sub
        End If

        Try
        Dim typeId As Long = HDF.PInvoke.H5D.get_type(datasetId)
        Dim spaceId As Long = HDF.PInvoke.H5D.get_space(datasetId)

        ' The array length is the dataset rank. A scalar dataspace gives rank 0 and an empty array
        ' (0 To -1), which selects the first branch below. Example: a 100 x 3 dataset gives [dim]
        ' = {100, 3}.
        Dim [dim](0 To HDF.PInvoke.H5S.get_simple_extent_ndims(spaceId) - 1) As ULong
        HDF.PInvoke.H5S.get_simple_extent_dims(spaceId, [dim], Nothing)

        Dim typeClass As HDF.PInvoke.H5T.class_t = HDF.PInvoke.H5T.get_class(typeId)

        Dim dataType As String = ""

        ' Tests run in order and the first match wins. Integer tests compare sign as well: with no
        ' sign argument, only unsigned types match. Example: an unsigned 32-bit integer fails the
        ' signed INTEGER test and matches no later test, so dataType ends up "".
        If IsHDF5Type(typeId, HDF.PInvoke.H5T.class_t.FLOAT, 4) Then
            dataType = "FLOAT"
        ElseIf IsHDF5Type(typeId, HDF.PInvoke.H5T.class_t.FLOAT, 8) Then
            dataType = "DOUBLE"
        ElseIf IsHDF5Type(typeId, HDF.PInvoke.H5T.class_t.INTEGER, 4, HDF.PInvoke.H5T.sign_t.SGN) Then
            dataType = "INTEGER"
        ElseIf IsHDF5Type(typeId, HDF.PInvoke.H5T.class_t.INTEGER, 1) Then
            dataType = "UINT8"
        ElseIf IsHDF5Type(typeId, HDF.PInvoke.H5T.class_t.INTEGER, 8, HDF.PInvoke.H5T.sign_t.SGN) Then
            dataType = "INT64"
        ElseIf IsHDF5Type(typeId, HDF.PInvoke.H5T.class_t.INTEGER, 2) Then
            dataType = "UINT16"
        ElseIf IsHDF5Type(typeId, HDF.PInvoke.H5T.class_t.STRING, 0) Then
            dataType = "STRING"
        ElseIf IsHDF5Type(typeId, HDF.PInvoke.H5T.class_t.INTEGER, 1) Then
            dataType = "BOOLEAN"
        Else
            dataType = ""
        End If

        ' A rank-0 dataset is always read through the string reader, whatever dataType was found.
        If [dim].Length = 0 Then
            lelabel.Text = hdf5_read_string_H5T_STRING(fileId, datasetPath)
        ElseIf [dim].Length = 1 Then
            ' A one-element array is shown like a scalar. For UINT8, UINT16 and an unmatched type,
            ' the label is not written and keeps its previous text.
            If [dim](0) = 1 Then
                Select Case dataType
                    Case "FLOAT"
                        lelabel.Text = hdf5_read_single_H5T_NATIVE_FLOAT(fileId, datasetPath).ToString
                    Case "DOUBLE"
                        lelabel.Text = hdf5_read_double_H5T_NATIVE_DOUBLE(fileId, datasetPath).ToString
                    Case "INTEGER"
                        lelabel.Text = hdf5_read_integer_H5T_NATIVE_INT(fileId, datasetPath).ToString
                    Case "UINT8"

                    Case "INT64"
                        lelabel.Text = hdf5_read_Long_H5T_NATIVE_INT64(fileId, datasetPath).ToString
                    Case "UINT16"

                    Case "STRING"
                        lelabel.Text = hdf5_read_string_H5T_STRING(fileId, datasetPath).ToString
                    Case "BOOLEAN"
                        lelabel.Text = hdf5_read_boolean_H5T_NATIVE_HBOOL(fileId, datasetPath).ToString
                    Case ""

                End Select
            Else
                ' Progress calls bracket the grid fill. fin_PGB runs even when no grid was passed.
                debut_PGB("Writing Data", 0, 0)
                Dim first As String = ""

                ' Without a grid nothing is read, so first stays empty and the label ends with
                ' "First Value = " and no value.
                If Not ladatagrid Is Nothing Then
                    ladatagrid.SuspendLayout()
                    ladatagrid.Dock = DockStyle.Fill
                    ' Unbinding comes first because a WinForms grid rejects Rows.Clear while it is
                    ' data-bound.
                    ladatagrid.DataSource = Nothing
                    ladatagrid.RowHeadersVisible = False
                    ladatagrid.ColumnHeadersVisible = False

                    ' Vider la grille
                    ladatagrid.Columns.Clear()
                    ladatagrid.Rows.Clear()

                    Dim dataTable As New DataTable

                    ' There is one column with hidden headers, and each element becomes one row.
                    ' Example: a float array of 5 values gives 5 rows.
                    dataTable.Columns.Add("a")

                    Select Case dataType
                        Case "FLOAT"
                            Dim data As Single() = hdf5_read_single_H5T_NATIVE_FLOAT_1Darray(fileId, datasetPath)
                            If data.Length > 0 Then first = data(0).ToString
                            For iii As Integer = 0 To data.Length - 1
                                ' Receives the current index and the last index, so the final call
                                ' passes equal values.
                                active_PGB(iii, data.Length - 1, 0, 0)
                                dataTable.Rows.Add(data(iii))
                            Next
                        Case "DOUBLE"
                            Dim data As Double() = hdf5_read_double_H5T_NATIVE_DOUBLE_1Darray(fileId, datasetPath)
                            If data.Length > 0 Then first = data(0).ToString
                            For iii As Integer = 0 To data.Length - 1
                                active_PGB(iii, data.Length - 1, 0, 0)
                                dataTable.Rows.Add(data(iii))
                            Next
                        Case "INTEGER"
                            Dim data As Integer() = hdf5_read_integer_H5T_NATIVE_INT_1Darray(fileId, datasetPath)
                            If data.Length > 0 Then first = data(0).ToString
                            For iii As Integer = 0 To data.Length - 1
                                active_PGB(iii, data.Length - 1, 0, 0)
                                dataTable.Rows.Add(data(iii))
                            Next
                        Case "UINT8"
                            Dim data As Byte() = hdf5_read_bytes_H5T_NATIVE_UINT8_1Darray(fileId, datasetPath)
                            If data.Length > 0 Then first = data(0).ToString
                            For iii As Integer = 0 To data.Length - 1
                                active_PGB(iii, data.Length - 1, 0, 0)
                                dataTable.Rows.Add(data(iii))
                            Next
                        Case "INT64"
                            Dim data As Long() = hdf5_read_long_H5T_NATIVE_INT64_1Darray(fileId, datasetPath)
                            If data.Length > 0 Then first = data(0).ToString
                            For iii As Integer = 0 To data.Length - 1
                                active_PGB(iii, data.Length - 1, 0, 0)
                                dataTable.Rows.Add(data(iii))
                            Next
                        Case "UINT16"

                        Case "STRING"
                            Dim data As String() = hdf5_read_string_H5T_STRING_1Darray(fileId, datasetPath)
                            If data.Length > 0 Then first = data(0).ToString
                            For iii As Integer = 0 To data.Length - 1
                                active_PGB(iii, data.Length - 1, 0, 0)
                                dataTable.Rows.Add(data(iii))
                            Next
                        Case "BOOLEAN"

                        Case ""

                    End Select
                    ladatagrid.DataSource = dataTable
                    ladatagrid.ResumeLayout()
                    ladatagrid.Visible = True
                End If
                fin_PGB()
                ' typeClass.ToString gives the HDF5 class name, not the dataType label. Example: a
                ' 1-byte unsigned array of 300 values reads "Array of INTEGER Size: 300".
                lelabel.Text = "Array of " & typeClass.ToString & " Size: " & [dim](0).ToString & vbCrLf & "First Value = " & first
            End If
        End If
        ' Tested separately from the 1-D branch. Because [dim].Length has one value, only one of
        ' these branches can run.
        If [dim].Length = 2 Then
            Dim first As String = ""
            If Not ladatagrid Is Nothing Then
                ladatagrid.SuspendLayout()
                ladatagrid.Dock = DockStyle.Fill
                ladatagrid.DataSource = Nothing
                ladatagrid.RowHeadersVisible = False
                ladatagrid.ColumnHeadersVisible = False

                ' Vider la grille
                ladatagrid.Columns.Clear()
                ladatagrid.Rows.Clear()
                Dim dataTable As New DataTable

                debut_PGB("Writing Data", 0, 0)

                Select Case dataType

                    Case "FLOAT"
                        Dim data As Single(,) = hdf5_read_single_H5T_NATIVE_FLOAT_2Darray(fileId, datasetPath)
                        ' Reading data(0, 0) requires both extents to be at least 1.
                        first = data(0, 0).ToString

                        ' Ajouter les colonnes
                        Dim maxcolumn As Integer = Math.Min(data.GetLength(1) - 1, 500)
                        ' Columns are capped at index 500, which is at most 501 columns, while
                        ' rows are not capped. Example: 10 x 2000 gives columns "0" to "500", and
                        ' 10 x 3 gives maxcolumn 2, which is three columns.
                        For j As Integer = 0 To maxcolumn
                            dataTable.Columns.Add(j.ToString())
                        Next

                        ' Ajouter les lignes
                        For i As Integer = 0 To data.GetLength(0) - 1
                            Dim row As DataRow = dataTable.NewRow()
                            active_PGB(i, data.GetLength(0) - 1, 0, 0)
                            For j As Integer = 0 To maxcolumn

                                ' Columns are named by their own index, so position j is also the
                                ' column named j.str.
                                row(j) = data(i, j)
                            Next
                            dataTable.Rows.Add(row)
                        Next
                    Case "DOUBLE"
                        Dim data As Double(,) = hdf5_read_double_H5T_NATIVE_DOUBLE_2Darray(fileId, datasetPath)
                        first = data(0, 0).ToString

                        ' Ajouter les colonnes
                        Dim maxcolumn As Integer = Math.Min(data.GetLength(1) - 1, 500)
                        For j As Integer = 0 To maxcolumn
                            dataTable.Columns.Add(j.ToString())
                        Next

                        ' Ajouter les lignes
                        For i As Integer = 0 To data.GetLength(0) - 1
                            Dim row As DataRow = dataTable.NewRow()
                            active_PGB(i, data.GetLength(0) - 1, 0, 0)
                            For j As Integer = 0 To maxcolumn
                                row(j) = data(i, j)
                            Next
                            dataTable.Rows.Add(row)
                        Next
                    Case "INTEGER"
                        Dim data As Integer(,) = hdf5_read_integer_H5T_NATIVE_INT_2Darray(fileId, datasetPath)
                        first = data(0, 0).ToString

                        ' Ajouter les colonnes
                        Dim maxcolumn As Integer = Math.Min(data.GetLength(1) - 1, 500)
                        For j As Integer = 0 To maxcolumn
                            dataTable.Columns.Add(j.ToString())
                        Next

                        ' Ajouter les lignes
                        For i As Integer = 0 To data.GetLength(0) - 1
                            Dim row As DataRow = dataTable.NewRow()
                            active_PGB(i, data.GetLength(0) - 1, 0, 0)
                            For j As Integer = 0 To maxcolumn
                                row(j) = data(i, j)
                            Next
                            dataTable.Rows.Add(row)
                        Next
                    Case "UINT8"
                        Dim data As Byte(,) = hdf5_read_integer_H5T_NATIVE_UINT8_2Darray(fileId, datasetPath)
                        first = data(0, 0).ToString
                        ' Ajouter les colonnes
                        Dim maxcolumn As Integer = Math.Min(data.GetLength(1) - 1, 500)
                        For j As Integer = 0 To maxcolumn
                            dataTable.Columns.Add(j.ToString())
                        Next

                        ' Ajouter les lignes
                        For i As Integer = 0 To data.GetLength(0) - 1
                            Dim row As DataRow = dataTable.NewRow()
                            active_PGB(i, data.GetLength(0) - 1, 0, 0)
                            For j As Integer = 0 To maxcolumn
                                row(j) = data(i, j)
                            Next
                            dataTable.Rows.Add(row)
                        Next
                    ' For INT64, STRING, BOOLEAN and an unmatched type, the table stays without
                    ' columns and an empty grid is shown.
                    Case "INT64"

                    Case "UINT16"
                        Dim data As UInt16(,) = hdf5_read_integer_H5T_NATIVE_UINT16_2Darray(fileId, datasetPath)
                        first = data(0, 0).ToString

                        ' Ajouter les colonnes
                        Dim maxcolumn As Integer = Math.Min(data.GetLength(1) - 1, 500)
                        For j As Integer = 0 To maxcolumn
                            dataTable.Columns.Add(j.ToString())
                        Next

                        ' Ajouter les lignes
                        For i As Integer = 0 To data.GetLength(0) - 1
                            Dim row As DataRow = dataTable.NewRow()
                            active_PGB(i, data.GetLength(0) - 1, 0, 0)
                            For j As Integer = 0 To maxcolumn
                                row(j) = data(i, j)
                            Next
                            dataTable.Rows.Add(row)
                        Next
                    Case "STRING"

                    Case "BOOLEAN"

                    Case ""

                End Select

                ' Any exception from binding is ignored. fin_PGB and the label summary still run
                ' afterwards.
                Try
                    ladatagrid.DataSource = dataTable
                    ladatagrid.ResumeLayout()
                    ladatagrid.Visible = True
                Catch ex As Exception

                End Try
                fin_PGB()
            End If
            ' Written even without a grid, in which case the first value is empty.
            lelabel.Text = "Array of " & typeClass.ToString & " Size: " & [dim](0).ToString & " x " & [dim](1).ToString & vbCrLf & "First Value = " & first
        End If
        If [dim].Length = 4 Then
            ' The third extent is reported as width and the second as height. Example: dims {20,
            ' 480, 640, 3} reads "640 x 480 pixels".
            lelabel.Text = "Image Collection" & vbCrLf & "Resolution: " & [dim](2).ToString & " x " & [dim](1).ToString & " pixels"

            ' This branch requires both laPBimage and leNUDimage to be passed.
            Dim mBitmapList As List(Of Bitmap) = ReadImageList(fileId, datasetPath)
            leNUDimage.Minimum = 1
            leNUDimage.Maximum = mBitmapList.Count
            ' The selector is 1-based, so Value 1 shows list index 0. When Maximum is set below
            ' the current Value, NumericUpDown lowers Value to fit.
            laPBimage.BackgroundImage = mBitmapList(CInt(leNUDimage.Value - 1))
            laPBimage.Visible = True
            leNUDimage.Visible = True
        End If

        ' On the normal path these three ids are closed here. The Finally then closes the file and
        ' whatever else the library still reports open on it.
        H5T.close(typeId)
        H5D.close(datasetId)
        H5S.close(spaceId)
        Finally
            H5_CloseAllObjects(fileId)
        End Try
    End Sub

    ''' <summary>
    ''' Fills an unbound grid cell by cell. The grid indexer takes the column first, while data is
    ''' indexed row first. numRows and numCols must not exceed the array's extents.
    ''' </summary>
    Private Sub DisplayDataInGrid(Of T)(grid As DataGridView, data As T(,), numRows As Integer, numCols As Integer)
        ' Set the number of rows and columns in the grid
        grid.ColumnCount = numCols
        grid.RowCount = numRows

        ' Populate the grid with data
        For row As Integer = 0 To numRows - 1
            For col As Integer = 0 To numCols - 1
                grid(col, row).Value = data(row, col)
            Next
        Next
    End Sub

    ''' <summary>
    ''' Reads the element at position index from a packed buffer at byte offset index * dataSize,
    ''' using the machine's byte order. Example: index 3 with size 4 reads bytes 12 to 15 as Int32.
    ''' dataTypeId is not consulted, and sizes other than 4 or 8 return Nothing.
    ''' </summary>
    Private Function ConvertByteArrayToValue(byteArray As Byte(), index As Long, dataTypeId As Long, dataSize As Integer) As Object
        Select Case dataSize
            Case 4
                Return BitConverter.ToInt32(byteArray, index * dataSize)

            Case 8
                Return BitConverter.ToInt64(byteArray, index * dataSize)

            Case Else
                ' Handle unsupported data types or sizes
                Return Nothing
        End Select
    End Function

    ''' <summary>
    ''' Unlinks the object named by groupName, which can be any link path and not only a group.
    ''' H5Ldelete removes the link but does not shrink the file. Its result is not checked, so a
    ''' missing name passes silently.
    ''' </summary>
    Public Sub delete_un_group(ByVal filePath As String, ByVal groupName As String)
        Dim fileId As Long = HDF5Compat.H5FOpenUTF8(filePath, HDF.PInvoke.H5F.ACC_RDWR, HDF.PInvoke.H5P.DEFAULT)
        If fileId < 0 Then
            H5_CloseAllObjects(fileId)
            Exit Sub
        End If
        H5L.delete(fileId, groupName)
        H5_CloseAllObjects(fileId)
        Return
    End Sub

    ''' <summary>
    ''' Returns True only when class and byte size both match. For the INTEGER class the sign must
    ''' match too, and the default NONE is HDF5's unsigned sign. Example: a native signed int
    ''' matches (INTEGER, 4, SGN) but not (INTEGER, 4).
    ''' </summary>
    Public Function IsHDF5Type(ByVal dataTypeId As Long, ByVal expectedClass As HDF.PInvoke.H5T.class_t, ByVal expectedSize As Integer, Optional ByVal expectedSign As HDF.PInvoke.H5T.sign_t = HDF.PInvoke.H5T.sign_t.NONE) As Boolean
        ' Get the class and size of the actual data type
        Dim actualClass As HDF.PInvoke.H5T.class_t = H5T.get_class(dataTypeId)
        Dim actualSize As Integer = H5T.get_size(dataTypeId)
        ' The sign is read for every class but compared only for integers.
        Dim actualsign As HDF.PInvoke.H5T.sign_t = H5T.get_sign(dataTypeId)

        ' Compare the actual class and size with the expected values
        If actualClass <> expectedClass Then
            Return False
        End If

        If actualSize <> expectedSize Then
            Return False
        End If

        If expectedClass = HDF.PInvoke.H5T.class_t.INTEGER Then
            If actualsign <> expectedSign Then
                Return False
            End If
        End If

        Return True
    End Function

    ''' <summary>
    ''' Asks for the count of open ids, copies them from an unmanaged buffer into a managed array,
    ''' and closes each by its kind. It then flushes and closes the file and triggers both the HDF5
    ''' and the .NET collectors. A negative id returns at once. OBJ_ALL also counts the file id
    ''' itself.
    ''' </summary>
    Public Sub H5_CloseAllObjects(fileId As Long)
        Try
            If fileId < 0 Then Exit Sub

            ' Obtenir le nombre d'objets ouverts
            Dim openObjectCount As Integer = H5F.get_obj_count(fileId, HDF.PInvoke.H5F.OBJ_ALL)

            ' With nothing reported open, the file is flushed, closed and collected directly.
            If openObjectCount <= 0 Then
                ' Aucun objet à fermer, juste fermer le fichier
                HDF.PInvoke.H5F.flush(fileId, HDF.PInvoke.H5F.scope_t.GLOBAL)
                HDF.PInvoke.H5F.close(fileId)
                HDF5Compat.H5garbage_collect()
                GC.Collect()
                Exit Sub
            End If

            ' Allouer un buffer pour les IDs
            Dim objectIdsPtr As IntPtr = Runtime.InteropServices.Marshal.AllocHGlobal(Runtime.InteropServices.Marshal.SizeOf(GetType(Long)) * openObjectCount)

            ' Récupérer tous les IDs d'objets ouverts
            Dim retrieved As Integer = H5F.get_obj_ids(fileId, HDF.PInvoke.H5F.OBJ_ALL, CType(openObjectCount, IntPtr), objectIdsPtr)

            ' Convertir les IDs en tableau managé
            Dim objectIds(retrieved - 1) As Long

            ' The stride of 8 matches SizeOf(Long) used for the allocation. Example: 3 ids fill 24
            ' bytes at offsets 0, 8 and 16.
            For i As Integer = 0 To retrieved - 1
                objectIds(i) = Runtime.InteropServices.Marshal.ReadInt64(objectIdsPtr, i * 8)
            Next

            ' The unmanaged buffer is released before any close call, once the ids are in managed
            ' memory.
            Runtime.InteropServices.Marshal.FreeHGlobal(objectIdsPtr)

            ' Ids of other kinds, including the file id itself, match no case and are left for the
            ' H5F.close below.
            For Each objectId As Long In objectIds
                Select Case H5I.get_type(objectId)
                    Case HDF.PInvoke.H5I.type_t.DATASET
                        H5D.close(objectId)
                    Case HDF.PInvoke.H5I.type_t.GROUP
                        H5G.close(objectId)
                    Case HDF.PInvoke.H5I.type_t.DATASPACE
                        H5S.close(objectId)
                    Case HDF.PInvoke.H5I.type_t.DATATYPE
                        H5T.close(objectId)
                    Case HDF.PInvoke.H5I.type_t.ATTR
                        H5A.close(objectId)
                End Select
            Next

            ' Fermer le fichier principal
            HDF.PInvoke.H5F.flush(fileId, HDF.PInvoke.H5F.scope_t.GLOBAL)
            ' The file is closed last, after the objects on it, and only after the global flush.
            HDF.PInvoke.H5F.close(fileId)

            ' Libérer les ressources
            HDF5Compat.H5garbage_collect()
            ' Collect, wait for finalizers, then collect again, so objects finalized in between
            ' are also reclaimed.
            GC.Collect()
            GC.WaitForPendingFinalizers()
            GC.Collect()
        Catch ex As Exception
            ' Errors are only written to the console, and callers get no signal that closing
            ' failed.
            Console.WriteLine("Erreur dans H5_CloseAllObjects : " & ex.Message)
        End Try
    End Sub

End Module

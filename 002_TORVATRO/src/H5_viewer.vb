' Lets the user pick one .h5atex file, opens it read-only through the HDF5 P/Invoke bindings, and
' builds a TreeView of its groups and datasets. Clicking a dataset node reads that dataset into
' the grid. The tree is built by a depth-first walk that marks datasets in GreenYellow, and the
' click handler uses that colour to tell datasets from groups. The open handler must run first,
' because it sets filePath and H5TORVATRO_File_Info. The root node label uses the file name, and
' the click handler strips that name off again to rebuild the HDF5 path.
' ReadDatasetAndDisplay_main writes the same kind of reading into a Label as text.
Imports HDF.PInvoke
Imports TORVATRO.h5_function_viewer
Imports TORVATRO.TORVATRO_HDF5
Imports TORVATRO.MOD_File_and_Directory
Imports System.Text
Imports System.IO.Compression
Imports TORVATRO.ModulepublicDeclarations
''' <summary>
''' This Form takes a h5atex file as input and displays its contents in a TreeView and DataGridView.
''' </summary>
Public Class H5_viewer

    ''' <summary>
    ''' Full path of the chosen file, kept so each node click can reopen the file for a fresh read.
    ''' </summary>
    Private filePath As String = ""
    Dim pathonly As String = ""
    Private Sub btn_open_h5_Click(sender As Object, e As EventArgs) Handles btn_open_h5.Click
        ' Open dialog box
        OpenFileDialog1.Multiselect = False
        OpenFileDialog1.Filter = "TORVATRO file format|*.h5atex;"
        OpenFileDialog1.DereferenceLinks = False
        OpenFileDialog1.AutoUpgradeEnabled = False
        ' if the user selects a file
        If (OpenFileDialog1.ShowDialog() = DialogResult.OK) Then
            filePath = OpenFileDialog1.FileNames(0)
            pathonly = System.IO.Path.GetDirectoryName(OpenFileDialog1.FileName)
            ' Must be set before the tree is built, because its filename_sans_ext becomes the root
            ' node label and is later removed from clicked node paths.
            H5TORVATRO_File_Info = Extract_OpenDialogInfo_from_fullpath(OpenFileDialog1.FileNames(0), 7)
            ListHDF5NodesToTreeView(filePath, TreeView1)
            ' Expands only the root and its direct children, so deeper groups start collapsed.
            For Each node As TreeNode In TreeView1.Nodes
                node.Expand()
                For Each child As TreeNode In node.Nodes
                    child.Expand()
                Next
            Next
        End If
    End Sub
    ''' <summary>
    ''' If the open fails (negative id) the tree stays empty. The file id acts as the root group, so
    ''' the walk starts there under a display-only root label.
    ''' </summary>
    Public Sub ListHDF5NodesToTreeView(filePath As String, treeView As TreeView)
        treeView.Nodes.Clear()
        Dim fileId As Long
        fileId = HDF5Compat.H5FOpenUTF8(filePath, H5F.ACC_RDONLY, 0L)
        If fileId >= 0 Then
            Dim rootNode As TreeNode = treeView.Nodes.Add("/" + H5TORVATRO_File_Info.filename_sans_ext)
            TraverseGroupToTreeView(fileId, "/" + H5TORVATRO_File_Info.filename_sans_ext, rootNode)
            H5_CloseAllObjects(fileId)
        End If
    End Sub
    ''' <summary>
    ''' Recursive depth-first walk. Links are looked up by name relative to groupId, so each level
    ''' needs only the link name.
    ''' </summary>
    Private Sub TraverseGroupToTreeView(groupId As Long, groupName As String, parentNode As TreeNode)
        Dim infoStruct As New H5G.info_t()
        H5G.get_info(groupId, infoStruct)

        ' nlinks is unsigned, so for an empty group nlinks - 1 would wrap to the maximum value;
        ' this check prevents that loop.
        If infoStruct.nlinks <> 0 Then
            For i As UInt64 = 0 To infoStruct.nlinks - 1
                Dim namePtr As IntPtr = New IntPtr(256)
                Dim nameBuilder As StringBuilder = New StringBuilder(256)
                ' Fetches the i-th link name in increasing name order into a 256-character buffer.
                H5L.get_name_by_idx(groupId, ".", H5.index_t.NAME, H5.iter_order_t.INC, i, nameBuilder, New IntPtr(256), H5P.DEFAULT)
                Dim name As String = nameBuilder.ToString()
                Dim objInfo As New H5O.info_t()
                ' The object type is read by name relative to the current group, which decides
                ' below whether to recurse or mark as a dataset.
                H5O.get_info_by_name(groupId, name, objInfo, H5P.DEFAULT)
                Dim newNode As TreeNode = parentNode.Nodes.Add(name)
                ' Default style for groups and other objects; datasets override it below.
                newNode.ForeColor = Color.GhostWhite
                newNode.NodeFont = New Drawing.Font("Segoe UI", 8, FontStyle.Regular)

                If objInfo.type = H5O.type_t.GROUP Then
                    ' Each subgroup is opened, its children are added under its node, and only
                    ' then is it closed.
                    Dim groupId2 As Long = H5G.open(groupId, name, H5P.DEFAULT)
                    TraverseGroupToTreeView(groupId2, groupName & "/" & name, newNode)
                    H5G.close(groupId2)
                ElseIf objInfo.type = H5O.type_t.DATASET Then
                    ' This colour is the marker that TreeView1_NodeMouseClick tests to decide a
                    ' node is a readable dataset.
                    newNode.ForeColor = Color.GreenYellow
                    newNode.NodeFont = New Drawing.Font("Segoe UI", 8, FontStyle.Bold)
                End If
            Next
        End If
    End Sub


    Private Sub TreeView1_NodeMouseClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles TreeView1.NodeMouseClick
        Dim selectedNode As TreeNode = e.Node
        ' Clicks on groups and other non-dataset nodes do nothing.
        If selectedNode.ForeColor = Color.GreenYellow Then
            Dim fullPath As String = GetFullPathFromNode(selectedNode)
            ' Example: node path "/run1\grp\ds" becomes "run1\grp\ds", then "\grp\ds", then
            ' "/grp/ds". Only the leading file name is removed; later occurrences in group or
            ' dataset names are kept.
            fullPath = fullPath.Substring(1, fullPath.Length - 1)
            fullPath = fullPath.Substring(H5TORVATRO_File_Info.filename_sans_ext.Length)
            fullPath = fullPath.Replace("\", "/")
            ReadDatasetAndDisplay(fullPath, filePath, DataGridView1)
        End If
    End Sub

    ' Function to get the full path of a TreeNode
    Public Function GetFullPathFromNode(node As TreeNode) As String
        ' Assuming FullPath property gives the full path to the node
        Return node.FullPath.Replace(" [Dataset]", "")
    End Function

    Private Sub ReadDatasetAndDisplay(datasetPath As String, filePath As String, dataGridView As DataGridView)
        Dim fileId As Long
        ' The file is reopened for every click and closed at the end, so no handle stays open
        ' between clicks.
        fileId = HDF5Compat.H5FOpenUTF8(filePath, H5F.ACC_RDONLY, 0L)
        If fileId >= 0 Then
            ' Open dataset
            Dim datasetId As Long = H5D.open(fileId, datasetPath, H5P.DEFAULT)
            If datasetId >= 0 Then
                ' Get dataset dimensions
                Dim datatypeId As Long = H5D.get_type(datasetId)
                Dim dataspaceId As Long = H5D.get_space(datasetId)
                ' The array is sized from the rank; a scalar dataspace has rank 0, so this
                ' declares an empty array (upper bound -1).
                Dim dims(H5S.get_simple_extent_ndims(dataspaceId) - 1) As UInt64
                H5S.get_simple_extent_dims(dataspaceId, dims, Nothing)
                Dim typeClass As H5T.class_t = H5T.get_class(datatypeId)
                ' Rank 0 is read as a string. All handles are closed here and the sub exits early,
                ' skipping the shared cleanup below.
                If dims.Length = 0 Then
                    DataGridView1.RowCount = 1
                    DataGridView1.ColumnCount = 1
                    DataGridView1(0, 0).Value = hdf5_read_string_H5T_STRING(fileId, datasetPath)
                    ' Resize columns
                    DataGridView1.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.AllCells)
                    H5T.close(datatypeId)
                    H5D.close(datasetId)
                    H5S.close(dataspaceId)
                    H5_CloseAllObjects(fileId)
                    Exit Sub
                End If
                ' Rank 1 fills one cell only, using the integer or float reader; any other type
                ' class leaves the cell empty.
                If dims.Length = 1 Then
                    DataGridView1.RowCount = 1
                    DataGridView1.ColumnCount = 1
                    Select Case typeClass
                        Case H5T.class_t.INTEGER
                            DataGridView1(0, 0).Value = hdf5_read_integer_H5T_NATIVE_INT(fileId, datasetPath)
                        Case H5T.class_t.FLOAT
                            DataGridView1(0, 0).Value = hdf5_read_single_H5T_NATIVE_FLOAT(fileId, datasetPath)
                    End Select
                Else
                    ' Example: dims {3, 4} gives 3 rows and 4 columns. The grid indexer is
                    ' (column, row), so dat(i, j) goes to column j of row i.
                    DataGridView1.RowCount = dims(0)
                    DataGridView1.ColumnCount = dims(1)
                    Select Case typeClass
                        Case H5T.class_t.INTEGER
                            Dim dat As Integer(,) = hdf5_read_integer_H5T_NATIVE_INT_2Darray(fileId, datasetPath)
                            For i = 0 To DataGridView1.RowCount - 1
                                For j = 0 To DataGridView1.ColumnCount - 1
                                    DataGridView1(j, i).Value = dat(i, j)
                                Next
                            Next
                        Case H5T.class_t.FLOAT
                            Dim dat As Single(,) = hdf5_read_single_H5T_NATIVE_FLOAT_2Darray(fileId, datasetPath)
                            For i = 0 To DataGridView1.RowCount - 1
                                For j = 0 To DataGridView1.ColumnCount - 1
                                    DataGridView1(j, i).Value = dat(i, j)
                                Next
                            Next
                    End Select
                End If
                ' Resize columns
                DataGridView1.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.AllCells)
                ' Type, dataset and dataspace handles are released before the file is closed.
                H5T.close(datatypeId)
                H5D.close(datasetId)
                H5S.close(dataspaceId)

            End If
            H5_CloseAllObjects(fileId)

        End If
    End Sub
    ''' <summary>
    ''' Uses the same open and rank detection as ReadDatasetAndDisplay but produces text. For
    ''' example, a 3 x 4 float array gives "Array of FLOAT Size: 3 x 4".
    ''' </summary>
    Public Sub ReadDatasetAndDisplay_main(datasetPath As String, filePath As String, lelabel As Label)
        Dim fileId As Long
        fileId = HDF5Compat.H5FOpenUTF8(filePath, H5F.ACC_RDONLY, 0L)
        If fileId >= 0 Then
            ' Open dataset
            Dim datasetId As Long = H5D.open(fileId, datasetPath, H5P.DEFAULT)
            If datasetId >= 0 Then
                ' Get dataset dimensions
                Dim datatypeId As Long = H5D.get_type(datasetId)
                Dim dataspaceId As Long = H5D.get_space(datasetId)
                Dim dims(H5S.get_simple_extent_ndims(dataspaceId) - 1) As UInt64
                H5S.get_simple_extent_dims(dataspaceId, dims, Nothing)
                Dim typeClass As H5T.class_t = H5T.get_class(datatypeId)
                If dims.Length = 0 Then
                    lelabel.Text = hdf5_read_string_H5T_STRING(fileId, datasetPath)
                End If
                If dims.Length = 1 Then
                    Select Case typeClass
                        Case H5T.class_t.INTEGER
                            lelabel.Text = hdf5_read_integer_H5T_NATIVE_INT(fileId, datasetPath).ToString()
                        Case H5T.class_t.FLOAT
                            lelabel.Text = hdf5_read_single_H5T_NATIVE_FLOAT(fileId, datasetPath).ToString()
                    End Select
                End If
                If dims.Length = 2 Then
                    lelabel.Text = "Array of " + typeClass.ToString() + " Size: " + dims(0).ToString() + " x " + dims(1).ToString()
                End If
                H5T.close(datatypeId)
                H5D.close(datasetId)
                H5S.close(dataspaceId)
                H5_CloseAllObjects(fileId)
                ' After a successful read the file is already closed here, so the close below runs
                ' only when the file or dataset failed to open.
                Exit Sub

            End If

        End If
        H5_CloseAllObjects(fileId)
    End Sub
    ''' <summary>
    ''' Sets the column count before the row count, then copies data(i, j) into row i and column j.
    ''' </summary>
    Private Sub DisplayDataInGrid(Of T)(grid As DataGridView, data As T(,), numRows As Integer, numCols As Integer)
        grid.ColumnCount = numCols
        grid.RowCount = numRows
        For i As Integer = 0 To numRows - 1
            For j As Integer = 0 To numCols - 1
                grid(j, i).Value = data(i, j)
            Next
        Next
    End Sub
    ''' <summary>
    ''' Reads element number index from a raw byte buffer at offset index * dataSize, choosing the
    ''' width from dataSize alone; dataTypeId is not consulted. For example, index 2 with size 4
    ''' reads an Int32 at byte 8, and any size other than 4 or 8 returns Nothing.
    ''' </summary>
    Private Function ConvertByteArrayToValue(byteArray As Byte(), index As Long, dataTypeId As Long, dataSize As Integer) As Object
        ' Determine the data type and convert accordingly
        Select Case dataSize
            Case 4 ' Assuming a 4-byte integer
                Return BitConverter.ToInt32(byteArray, index * dataSize)
            Case 8 ' Assuming an 8-byte long integer
                Return BitConverter.ToInt64(byteArray, index * dataSize)
            Case Else
                Return Nothing
        End Select
    End Function

End Class

' Saves, replaces and reads typed Torvatro datasets in .h5atex HDF5 project files.
' Save_un_dataset_h5 resolves a target path, either through a save dialog or from DirName_TORVATRO
' and FileSansExt. It then opens an existing file read-write, or creates a new one and writes its
' header first. Both save and replace dispatch on the object's full runtime type name to a
' type-specific writer: saving passes index -1, while Replace_un_dataset_h5 deletes an existing
' group and passes the number parsed from that group's name. Read_un_dataset_h5 filters the file's
' root groups by their four-character type suffix and reads the single match, or the group picked
' in the Choix_Data_H5 dialog.
Imports TORVATRO.HDF5Compat
Imports TORVATRO.My.Resources
Imports System.IO
Partial Module TORVATRO_HDF5

    'all the necessary functions of writing and reading torvatro datasets

    '##################################################################################"
    '########################FONCTIONS LECTURE ECRITURE FICHIER##################################
    '##################################################################################"
    Sub Save_un_dataset_h5(LOBJET As Object, Optional proposition_ouverture As Boolean = True) 'Fonction qui sauvegarde les données sous le format h5atex
        ' With proposition_ouverture False there is no dialog and no message; the path is built
        ' from DirName_TORVATRO and FileSansExt.
        Try
            ' In this branch nothing is written unless the dialog returns OK with a non-empty
            ' name; on cancel the code skips to the final fin_PGB call.
            If proposition_ouverture = True Then

                Dim saveFileDialog As New SaveFileDialog()
                saveFileDialog.Filter = "h5atex Files (*.h5atex)|*.h5atex"
                saveFileDialog.InitialDirectory = DirName_TORVATRO
                saveFileDialog.FileName = FileSansExt & ".h5atex"
                ' The overwrite prompt is off because choosing an existing file does not replace
                ' it: the file is opened read-write below and the dataset is added to it.
                saveFileDialog.OverwritePrompt = False

                Dim result As DialogResult = saveFileDialog.ShowDialog()


                Dim filename_with_path = ""
                Dim a1 = ""
                If result = DialogResult.OK AndAlso saveFileDialog.FileName <> String.Empty Then
                    filename_with_path = saveFileDialog.FileName
                    ' The path is split at its last separator, so nom_fich keeps the leading
                    ' separator and dir_win loses it, and concatenating them restores the full
                    ' path. For example, "C:\data\my file.h5atex" gives ps1 = 7 and ps2 = 15, so
                    ' dir_win is "C:\data" and nom_fich is "\my file". That name is passed through
                    ' replace_checkspecialchar, and the result is rebuilt with the .h5atex
                    ' extension.
                    Dim ps1 As Integer = filename_with_path.LastIndexOfAny({"\"c, IO.Path.DirectorySeparatorChar})
                    Dim ps2 As Integer = filename_with_path.LastIndexOf(".")
                    Dim dir_win As String = filename_with_path.Substring(0, ps1)
                    Dim nom_fich As String = filename_with_path.Substring(ps1, ps2 - ps1)
                    nom_fich = replace_checkspecialchar(nom_fich)
                    filename_with_path = dir_win & nom_fich & ".h5atex"

                    Dim nameBytes() As Byte = System.Text.Encoding.UTF8.GetBytes(filename_with_path & vbNullChar)
                    Dim ptrfilename As IntPtr = System.Runtime.InteropServices.Marshal.AllocHGlobal(nameBytes.Length)
                    System.Runtime.InteropServices.Marshal.Copy(nameBytes, 0, ptrfilename, nameBytes.Length)

                    Dim fileID As Long
                    ' For an existing file the new dataset is appended. A new file is created with
                    ' TRUNC and gets its header from write_enetete_dans_H5atex before any dataset
                    ' is written. a1 carries the matching question for the closing message.
                    If File.Exists(filename_with_path) = True Then
                        fileID = H5FOpenUTF8(filename_with_path, HDF5Compat.H5F_ACC.RDWR, HDF5Compat.H5P.DEFAULT) 'open filename

                        a1 = "Your data have been added to the existing " & FileSansExt & ".h5atex file, do you want to open it"
                    Else
                        fileID = H5FCreateUTF8(filename_with_path, H5F_ACC.TRUNC, H5P.DEFAULT, H5P.DEFAULT)
                        Call write_enetete_dans_H5atex(fileID)
                        a1 = "The file " & filename_with_path & " has been created, do you want to open it"
                    End If

                    Call System.Runtime.InteropServices.Marshal.FreeHGlobal(ptrfilename)

                    ' Dispatch uses the full runtime type name, such as "TORVATRO.EBSD". An object
                    ' of any other type matches no case, so nothing is written, but the file is
                    ' still opened or created and the success question is still shown.
                    Dim myString As String = LOBJET.GetType().ToString()
                    Select Case myString
                        Case "TORVATRO.EBSD"
                            write_torvatro_hdf5_EBSD(fileID, LOBJET, -1)
                        Case "TORVATRO.ORLI"
                            write_torvatro_hdf5_ORLI(fileID, LOBJET, -1)
                        Case "TORVATRO.CLMN"
                            write_torvatro_hdf5_CLMN(fileID, LOBJET, -1)
                        Case "TORVATRO.VPSC"
                            write_torvatro_hdf5_VPSC(fileID, LOBJET, -1)
                        Case "TORVATRO.EXPF"
                            write_torvatro_hdf5_EXPF(fileID, LOBJET, -1)
                        Case "TORVATRO.X_2D"
                            write_torvatro_hdf5_X_2D(fileID, LOBJET, -1)
                        Case "TORVATRO.PROF"
                            write_torvatro_hdf5_PROF(fileID, LOBJET, -1)
                        Case "TORVATRO.RAMA"
                            write_torvatro_hdf5_RAMA(fileID, LOBJET, -1)
                    End Select
                    ' MessageBox here is constructed with text, two flags and a title, so it is
                    ' not the framework's static MessageBox. A Yes answer reopens the saved file
                    ' in MAIN, and every answer closes the file's HDF5 objects.
                    Dim result1 As DialogResult = New MessageBox(a1, True, True, "succes").ShowDialog
                    If result1 = DialogResult.Yes Then
                        ' The handles are closed before OPEN_H5TORVATRO_FILE reopens the same file by
                        ' its path.
                        H5_CloseAllObjects(fileID)

                        ' OPEN_H5TORVATRO_FILE is passed the sanitized path, so it reopens the
                        ' file that was actually written.
                        MAIN.OPEN_H5TORVATRO_FILE(filename_with_path, Nothing)
                    ElseIf result1 = DialogResult.No Then
                        H5_CloseAllObjects(fileID)

                    ElseIf result1 = DialogResult.Cancel Then
                        H5_CloseAllObjects(fileID)
                    Else
                        H5_CloseAllObjects(fileID)
                    End If


                    Call fin_PGB()



                    H5_CloseAllObjects(fileID)
                End If


            Else

                Dim filename_with_path = ""
                ' The path is built with a fixed backslash, which is why the split below looks
                ' only for "\". For example, DirName_TORVATRO "D:\proj" and FileSansExt "run1"
                ' give "D:\proj\run1.h5atex", ps1 = 7, ps2 = 12 and nom_fich "\run1".
                filename_with_path = DirName_TORVATRO & "\" & FileSansExt & ".h5atex"
                Dim a1 = ""

                Dim ps1 As Integer = filename_with_path.LastIndexOf("\"c)
                Dim ps2 As Integer = filename_with_path.LastIndexOf(".")
                Dim dir_win As String = filename_with_path.Substring(0, ps1)
                Dim nom_fich As String = filename_with_path.Substring(ps1, ps2 - ps1)
                nom_fich = replace_checkspecialchar(nom_fich)
                filename_with_path = dir_win & nom_fich & ".h5atex"

                Dim fileID As Long
                ' Same open-or-create rule as the dialog branch. a1 is filled but never shown,
                ' because this branch asks no question.
                If File.Exists(filename_with_path) = True Then
                    fileID = H5FOpenUTF8(filename_with_path, HDF5Compat.H5F_ACC.RDWR, HDF5Compat.H5P.DEFAULT) 'open filename

                    a1 = "Your data have been added to the existing " & FileSansExt & ".h5atex file, do you want to open it"
                Else

                    fileID = H5FCreateUTF8(filename_with_path, H5F_ACC.TRUNC, H5P.DEFAULT, H5P.DEFAULT)
                    Call write_enetete_dans_H5atex(fileID)
                    a1 = "The file " & filename_with_path & " has been created, do you want to open it"
                End If

                Dim myString As String = LOBJET.GetType().ToString()
                Select Case myString
                    Case "TORVATRO.EBSD"
                        write_torvatro_hdf5_EBSD(fileID, LOBJET, -1)
                    Case "TORVATRO.ORLI"
                        write_torvatro_hdf5_ORLI(fileID, LOBJET, -1)
                    Case "TORVATRO.CLMN"
                        write_torvatro_hdf5_CLMN(fileID, LOBJET, -1)
                    Case "TORVATRO.VPSC"
                        write_torvatro_hdf5_VPSC(fileID, LOBJET, -1)
                    Case "TORVATRO.EXPF"
                        write_torvatro_hdf5_EXPF(fileID, LOBJET, -1)
                    Case "TORVATRO.X_2D"
                        write_torvatro_hdf5_X_2D(fileID, LOBJET, -1)
                    Case "TORVATRO.PROF"
                        write_torvatro_hdf5_PROF(fileID, LOBJET, -1)
                    Case "TORVATRO.RAMA"
                        write_torvatro_hdf5_RAMA(fileID, LOBJET, -1)
                End Select


                ' The handles are closed right after writing, and no reopen is offered in this
                ' mode.
                H5_CloseAllObjects(fileID)
                Call fin_PGB()
            End If
        Catch ex As Exception

            ' Any exception in either branch lands here, including a failure to open or create the
            ' file or an error in a writer. The user sees a failure notice, the progress bar is
            ' ended, and the sub exits without reaching the final fin_PGB.
            Dim result As DialogResult = New MessageBox("TORVATRO could not create the H5TORVATRO file." & vbCrLf & "This may be caused by TORVATRO not having permission to write to remote locations such as servers...", False, False, "echec").ShowDialog

            If result = DialogResult.Yes Then

            ElseIf result = DialogResult.No Then

            ElseIf result = DialogResult.Cancel Then
            Else

            End If

            Call fin_PGB()
            Exit Sub
        End Try
        ' Reached after a normal save, and also when the dialog was cancelled, so the progress bar
        ' is ended in that case too.
        Call fin_PGB()
    End Sub

    Sub Replace_un_dataset_h5(lefilename As String, ledatasatname As String, LOBJET As Object)

        ' The old group is deleted through the file path before this routine opens the file, so
        ' that the writer can recreate the dataset under the same index.
        Call delete_un_group(lefilename, ledatasatname)
        ' The index is taken from the group name: it is the text before the first underscore, or
        ' only the first character if there is no underscore. For example, "12_EBSD" gives index2
        ' = 2 and index 12, while "3EBSD" gives 3. CInt throws if that text is not numeric, and
        ' there is no Try here, so the error reaches the caller.
        Dim index = CInt(ledatasatname.Substring(0, 1))
        Dim index2 = ledatasatname.IndexOf("_")
        If index2 > -1 Then
            index = CInt(ledatasatname.Substring(0, index2))
        End If

        '-----------------------------------------
        Dim idfile = H5FOpenUTF8(lefilename, H5F_ACC.RDWR, H5P.DEFAULT)


        ' Same type dispatch as in Save_un_dataset_h5, except that the parsed index replaces -1.
        Dim myString As String = LOBJET.GetType().ToString()
        Select Case myString
            Case "TORVATRO.EBSD"
                write_torvatro_hdf5_EBSD(idfile, LOBJET, index)
            Case "TORVATRO.ORLI"
                write_torvatro_hdf5_ORLI(idfile, LOBJET, index)
            Case "TORVATRO.CLMN"
                write_torvatro_hdf5_CLMN(idfile, LOBJET, index)
            Case "TORVATRO.VPSC"
                write_torvatro_hdf5_VPSC(idfile, LOBJET, index)
            Case "TORVATRO.EXPF"
                write_torvatro_hdf5_EXPF(idfile, LOBJET, index)
            Case "TORVATRO.X_2D"
                write_torvatro_hdf5_X_2D(idfile, LOBJET, index)
            Case "TORVATRO.PROF"
                write_torvatro_hdf5_PROF(idfile, LOBJET, index)
            Case "TORVATRO.RAMA"
                write_torvatro_hdf5_RAMA(idfile, LOBJET, index)
        End Select
        H5_CloseAllObjects(idfile)

        ' The handles are already closed before this notice appears, and each branch closes them
        ' again.
        Dim result1 As DialogResult = New MessageBox("The dataset has been saved", False, False, "succes").ShowDialog
        If result1 = DialogResult.Yes Then

            H5_CloseAllObjects(idfile)

        ElseIf result1 = DialogResult.No Then
            H5_CloseAllObjects(idfile)
        ElseIf result1 = DialogResult.Cancel Then
            H5_CloseAllObjects(idfile)


        Else

            H5_CloseAllObjects(idfile)
        End If

    End Sub

    ''' <summary>
    ''' Returns the read object, or Nothing if no dataset of that type exists, the choice is empty,
    ''' or the choice has another type. The globals H5_data_set_to_be_open and TORVATRO_TYPE are set
    ''' only when a dataset is read.
    ''' </summary>
    Function Read_un_dataset_h5(lefilename As String, ledatasattype As String)
        'cette fonction permet de lire une donnée torvatro d'un certain type et dans le cas où il y a plus d'une donnée du même type, 
        'elle lance la fenêtre choix_data_h5 pour laisser choisir quelle donnée de type ``ledatasattype`` est lue.
        'Renvoie rien s'il n'y a pas de données de ce type
        Dim madata = Nothing
        Dim allgroups As New List(Of String)
        ' ListRootGroups is called with False and gives every root group name of the file.
        allgroups = ListRootGroups(lefilename, False)  'on liste toutes les données qui se trouvent dans lefilename
        Dim allgroup_needed_type As New List(Of String)
        For Each item As String In allgroups 'on ne selectionne ensuite que les groupes de type voulu
            ' A group's type is the last four characters of its name, so "2_ORLI" matches "ORLI".
            If ledatasattype = item.Substring(item.Length - 4, 4) Then
                allgroup_needed_type.Add(item)
            End If
        Next

        ' With no group of the requested type, a notice is shown and Nothing is returned without
        ' touching the globals.
        If allgroup_needed_type.Count = 0 Then 'si le dataset recherché n'existe pas
            Dim result1 As DialogResult = New MessageBox("There is no " & ledatasattype & " dataset present in this project file", False, False, "echec").ShowDialog
            If result1 = DialogResult.Yes Then
            ElseIf result1 = DialogResult.No Then
            ElseIf result1 = DialogResult.Cancel Then
            Else

            End If


            Return Nothing

        Else 'si le data set existe

            If allgroup_needed_type.Count = 1 Then
                ' The ORLI, CLMN and VPSC readers take an extra False argument. A type outside
                ' these eight cases leaves madata as Nothing, but the globals below are still set.
                Select Case ledatasattype
                    Case "EBSD"
                        madata = read_torvatro_hdf5_EBSD(lefilename, allgroup_needed_type(0))
                    Case "ORLI"
                        madata = read_torvatro_hdf5_ORLI(lefilename, allgroup_needed_type(0), False)
                    Case "CLMN"
                        madata = read_torvatro_hdf5_CLMN(lefilename, allgroup_needed_type(0), False)
                    Case "VPSC"
                        madata = read_torvatro_hdf5_VPSC(lefilename, allgroup_needed_type(0), False)
                    Case "EXPF"
                        madata = read_torvatro_hdf5_EXPF(lefilename, allgroup_needed_type(0))
                    Case "X_2D"
                        madata = read_torvatro_hdf5_X_2D(lefilename, allgroup_needed_type(0))
                    Case "PROF"
                        madata = read_torvatro_hdf5_PROF(lefilename, allgroup_needed_type(0))
                    Case "RAMA"
                        madata = read_torvatro_hdf5_RAMA(lefilename, allgroup_needed_type(0))
                End Select

                H5_data_set_to_be_open = allgroup_needed_type(0)
                TORVATRO_TYPE = ledatasattype
                Return madata
            Else
                ' The file path is stored in the shared H5TORVATRO_File_Info before the modal
                ' selection dialog is shown.
                H5TORVATRO_File_Info.fullpath = lefilename
                Choix_Data_H5.ShowDialog()
                ' The selection is copied into H5_data_set_to_be_open before it is validated, so
                ' after a cancelled or mismatched choice that global holds an empty name or the
                ' other type's name.
                H5_data_set_to_be_open = Choix_Data_H5.SelectedValue
                If H5_data_set_to_be_open <> "" Then
                    ' The chosen group must carry the requested type suffix. A group of another
                    ' type is refused rather than read.
                    If ledatasattype = H5_data_set_to_be_open.Substring(H5_data_set_to_be_open.Length - 4, 4) Then
                        Select Case ledatasattype
                            Case "EBSD"
                                madata = read_torvatro_hdf5_EBSD(lefilename, H5_data_set_to_be_open)
                            Case "ORLI"
                                madata = read_torvatro_hdf5_ORLI(lefilename, H5_data_set_to_be_open, False)
                            Case "CLMN"
                                madata = read_torvatro_hdf5_CLMN(lefilename, H5_data_set_to_be_open, False)
                            Case "VPSC"
                                madata = read_torvatro_hdf5_VPSC(lefilename, H5_data_set_to_be_open, False)
                            Case "EXPF"
                                madata = read_torvatro_hdf5_EXPF(lefilename, H5_data_set_to_be_open)
                            Case "X_2D"
                                madata = read_torvatro_hdf5_X_2D(lefilename, H5_data_set_to_be_open)
                            Case "PROF"
                                madata = read_torvatro_hdf5_PROF(lefilename, H5_data_set_to_be_open)
                            Case "RAMA"
                                madata = read_torvatro_hdf5_RAMA(lefilename, H5_data_set_to_be_open)
                        End Select
                        ' After the suffix check this equals ledatasattype. It is taken from the
                        ' selection, for example "ORLI" from "4_ORLI".
                        TORVATRO_TYPE = H5_data_set_to_be_open.Substring(H5_data_set_to_be_open.Length - 4)
                        Return madata
                    Else
                        ' After the warning there is no retry: execution falls through to the
                        ' Return Nothing below.
                        Dim result1 As DialogResult = New MessageBox("Please choose a dataset of the type " & ledatasattype, False, False, "echec").ShowDialog
                        If result1 = DialogResult.Yes Then
                        ElseIf result1 = DialogResult.No Then
                        ElseIf result1 = DialogResult.Cancel Then
                        Else

                        End If
                    End If
                Else
                    Return Nothing
                End If
                Return Nothing
            End If
        End If
    End Function

End Module

' Helpers that let the user pick files or folders, split a chosen path into its parts, and copy,
' clear, delete or search files in folders. The open and save dialog functions each take a dialog
' object owned by the caller. They fill in its filter and settings, show it, and return an
' OpenDialogInfo. Extract_OpenDialogInfo_from_fullpath builds the same record from a path string.
' All three regroup a two-part name ending in Ext_TORVATRO by means of
' String___Extrait_Partie_Avant_ou_Apres_un_Caractere. Folder strings here end with "\", and the
' copy and folder routines join them to file names by plain concatenation, so callers must keep
' that trailing separator.
Imports System
Imports System.IO

Public Module MOD_File_and_Directory

    ''' <summary>
    ''' Parts of one chosen path. extension_avec_pt keeps its leading dot. For an Ext_TORVATRO file it
    ''' also takes in the last dotted component of the name, so once filled, filename_sans_ext +
    ''' extension_avec_pt equals filename_avec_ext.
    ''' </summary>
    Structure OpenDialogInfo
        Dim fullpath As String
        Dim folder As String
        Dim filename_avec_ext As String
        Dim filename_sans_ext As String
        Dim extension_avec_pt As String
    End Structure

    ''' <summary>
    ''' Builds an OpenDialogInfo by cutting the path by lengths alone, with no dialog involved.
    ''' Example: "C:\w\a.txt" with length 4 gives folder "C:\w\" (5 chars), filename_avec_ext
    ''' "a.txt", filename_sans_ext "a" and extension ".txt". extension_length_with_pt must not
    ''' exceed the file name's length, or Substring throws.
    ''' </summary>
    Function Extract_OpenDialogInfo_from_fullpath(ByVal full_path As String, ByVal extension_length_with_pt As Integer) As OpenDialogInfo

        '//////////////////// init ////////////////////

        Dim opened_file As OpenDialogInfo
        ' The folder keeps its trailing "\", so the Substring after it gives just the file name,
        ' provided full_path begins with exactly that folder text.
        opened_file.fullpath = full_path

        '//////////////////// folder ////////////////////

        opened_file.folder = Directory___Get_Folder_from_Fullpath(full_path)

        '//////////////////// filename with extension ////////////////////

        opened_file.filename_avec_ext = opened_file.fullpath.Substring(opened_file.folder.Length)

        '//////////////////// filename without extension ////////////////////

        opened_file.filename_sans_ext = opened_file.filename_avec_ext.Substring(0, opened_file.filename_avec_ext.Length - extension_length_with_pt)

        '//////////////////// extension ////////////////////

        opened_file.extension_avec_pt = opened_file.filename_avec_ext.Substring(opened_file.filename_avec_ext.Length - extension_length_with_pt)

        '//////////////////// verifie qu'il ne s'agit pas d'une composante TORVATRO mais bien d'un fichier TORVATRO ////////////////////

        If opened_file.extension_avec_pt = Ext_TORVATRO Then
            ' An Ext_TORVATRO file carries a second component before it: "run.b" + Ext_TORVATRO becomes
            ' name "run" and extension ".b" + Ext_TORVATRO. The name must contain a dot, since the
            ' backward search stops only on a match and otherwise ends with an index exception.
            Dim ext_last_comp As String = String___Extrait_Partie_Avant_ou_Apres_un_Caractere(opened_file.filename_sans_ext, ".", "APRES_CHR", "AVEC_CHR", "DEPUIS_FIN")
            opened_file.extension_avec_pt = ext_last_comp + Ext_TORVATRO
            opened_file.filename_sans_ext = opened_file.filename_sans_ext.Substring(0, opened_file.filename_sans_ext.Length - ext_last_comp.Length)
        End If

        '//////////////////// end ////////////////////

        Extract_OpenDialogInfo_from_fullpath = opened_file

    End Function

    ''' <summary>
    ''' VB names are case-insensitive, so My_OpenFileDialog in the body is this ByRef parameter, and
    ''' its settings stay on the caller's dialog after the call. If the user cancels, every field of
    ''' the returned record is Nothing, which callers can test through fullpath.
    ''' </summary>
    Function Directory___OpenFileDialog(ByRef my_openfiledialog As System.Windows.Forms.OpenFileDialog, ByVal opened_directory As String, ByVal title As String, Optional ByVal unique_ext As String = Nothing, Optional ByVal several_ext() As String = Nothing) As OpenDialogInfo

        '//////////////////// Create the FILTER  ////////////////////

        Dim filter_string As String = ""

        ' With neither extension argument, all files are shown. If both are given, neither inner
        ' branch runs and the filter stays "".
        If unique_ext Is Nothing And several_ext Is Nothing Then
            filter_string = "All files|*.*"

        Else
            If several_ext Is Nothing Then
                ' Produces a description and a pattern, e.g. ".txt" gives "*.txt| *.txt".
                filter_string = "*" + unique_ext + "| *" + unique_ext

            ElseIf unique_ext Is Nothing Then
                Dim l As Integer = several_ext.Length
                ' several_ext needs at least one element. For {".a", ".b"} the result is "*.a,
                ' *.b|*.a; *.b", with commas in the shown description and semicolons in the actual
                ' pattern list.
                Dim filter_part_1 As String = "*" + several_ext(0)
                Dim filter_part_2 As String = "*" + several_ext(0)
                For i As Integer = 1 To l - 1
                    filter_part_1 = filter_part_1 + ", *" + several_ext(i)
                    filter_part_2 = filter_part_2 + "; *" + several_ext(i)
                Next
                filter_string = filter_part_1 + "|" + filter_part_2

            End If
        End If

        '//////////////////// Initialise  ////////////////////

        My_OpenFileDialog.Title = title
        My_OpenFileDialog.InitialDirectory = opened_directory
        My_OpenFileDialog.Filter = filter_string
        My_OpenFileDialog.CheckFileExists = True
        My_OpenFileDialog.CheckPathExists = True
        My_OpenFileDialog.Multiselect = False
        ' Clears any name left over from an earlier use of the same dialog object.
        My_OpenFileDialog.FileName = ""

        '//////////////////////////////////////////////////////////////////////////  SELECT file  //////////////////////////////////////////////////////////////////////////

        Dim sfile As New OpenDialogInfo               ' init

        ' Every field is filled only on OK. After that, Path functions read the chosen name, so
        ' extension_avec_pt is only the last dotted part until the Ext_TORVATRO regrouping below.
        If My_OpenFileDialog.ShowDialog = Windows.Forms.DialogResult.OK Then

            '//////////////////// fullpath ////////////////////

            sfile.fullpath = Path.GetFullPath(My_OpenFileDialog.FileName)

            '//////////////////// folder ////////////////////

            sfile.folder = Path.GetDirectoryName(My_OpenFileDialog.FileName) + "\"

            '/////////////////// filename with extension /////////////////////

            sfile.filename_avec_ext = Path.GetFileName(My_OpenFileDialog.FileName)

            '/////////////////// extension ///////////////////

            sfile.extension_avec_pt = Path.GetExtension(My_OpenFileDialog.FileName)

            '/////////////////// filename without extension /////////////////////

            sfile.filename_sans_ext = Path.GetFileNameWithoutExtension(My_OpenFileDialog.FileName)

            '//////////////////////////////////////////////////////////////////////////  verifie qu'il ne s'agit pas d'une composante TORVATRO mais bien d'un fichier TORVATRO  //////////////////////////////////////////////////////////////////////////

            If sfile.extension_avec_pt = Ext_TORVATRO Then
                ' Path.GetExtension keeps only the last dotted part. The same regrouping as in
                ' Extract_OpenDialogInfo_from_fullpath restores the two-part Ext_TORVATRO extension,
                ' and it likewise needs a dot in the name.
                Dim my_ext_last_comp As String = String___Extrait_Partie_Avant_ou_Apres_un_Caractere(sfile.filename_sans_ext, ".", "APRES_CHR", "AVEC_CHR", "DEPUIS_FIN")
                sfile.extension_avec_pt = my_ext_last_comp + Ext_TORVATRO
                sfile.filename_sans_ext = sfile.filename_sans_ext.Substring(0, sfile.filename_sans_ext.Length - my_ext_last_comp.Length)
            End If

        End If

        '//////////////////// Return  ////////////////////

        Directory___OpenFileDialog = sfile

    End Function

    ''' <summary>
    ''' Mirrors Directory___OpenFileDialog and uses the same filter rules, but it configures a save
    ''' dialog. The returned path may name a file that does not exist yet. A cancel returns a record
    ''' with all fields Nothing.
    ''' </summary>
    Function Directory___SaveFileDialog(ByRef my_savefiledialog As System.Windows.Forms.SaveFileDialog, ByVal opened_directory As String, ByVal title As String, Optional ByVal unique_ext As String = Nothing, Optional ByVal several_ext() As String = Nothing) As OpenDialogInfo

        '//////////////////// Create the FILTER  ////////////////////

        Dim filter_string As String = ""

        ' Same filter construction as in the open dialog: "" when both extension arguments are
        ' given, and several_ext must not be empty.
        If unique_ext Is Nothing And several_ext Is Nothing Then
            filter_string = "All files|*.*"

        Else
            If several_ext Is Nothing Then
                filter_string = "*" + unique_ext + "| *" + unique_ext

            ElseIf unique_ext Is Nothing Then
                Dim l As Integer = several_ext.Length
                Dim filter_part_1 As String = "*" + several_ext(0)
                Dim filter_part_2 As String = "*" + several_ext(0)
                For i As Integer = 1 To l - 1
                    filter_part_1 = filter_part_1 + ", *" + several_ext(i)
                    filter_part_2 = filter_part_2 + "; *" + several_ext(i)
                Next
                filter_string = filter_part_1 + "|" + filter_part_2

            End If
        End If

        '//////////////////////////////////////////////////////////////////////////  Initialise  //////////////////////////////////////////////////////////////////////////

        My_SaveFileDialog.Title = title
        My_SaveFileDialog.InitialDirectory = opened_directory
        My_SaveFileDialog.DefaultExt = ""
        My_SaveFileDialog.Filter = filter_string
        ' Suggests the name of the file held in TORVATRO_File_Info, without extension.
        My_SaveFileDialog.FileName = TORVATRO_File_Info.filename_sans_ext
        ' OverwritePrompt makes the dialog itself ask before an existing file is chosen, so the
        ' caller gets OK only for a confirmed name.
        My_SaveFileDialog.OverwritePrompt = True
        My_SaveFileDialog.ValidateNames = True
        My_SaveFileDialog.CheckPathExists = True

        '//////////////////////////////////////////////////////////////////////////  SELECT file  //////////////////////////////////////////////////////////////////////////

        Dim sfile As New OpenDialogInfo               ' init

        If My_SaveFileDialog.ShowDialog = Windows.Forms.DialogResult.OK Then

            '//////////////////// fullpath ////////////////////

            sfile.fullpath = Path.GetFullPath(My_SaveFileDialog.FileName)

            '//////////////////// folder ////////////////////

            sfile.folder = Path.GetDirectoryName(My_SaveFileDialog.FileName) + "\"

            '/////////////////// filename with extension /////////////////////

            sfile.filename_avec_ext = Path.GetFileName(My_SaveFileDialog.FileName)

            '/////////////////// extension ///////////////////

            sfile.extension_avec_pt = Path.GetExtension(My_SaveFileDialog.FileName)

            '/////////////////// filename without extension /////////////////////

            sfile.filename_sans_ext = Path.GetFileNameWithoutExtension(My_SaveFileDialog.FileName)

            '//////////////////////////////////////////////////////////////////////////  verifie qu'il ne s'agit pas d'une composante TORVATRO mais bien d'un fichier TORVATRO  //////////////////////////////////////////////////////////////////////////

            If sfile.extension_avec_pt = Ext_TORVATRO Then
                ' Restores the two-part Ext_TORVATRO extension here too. A name without a further
                ' dot ends the backward search with an index exception.
                Dim my_ext_last_comp As String = String___Extrait_Partie_Avant_ou_Apres_un_Caractere(sfile.filename_sans_ext, ".", "APRES_CHR", "AVEC_CHR", "DEPUIS_FIN")
                sfile.extension_avec_pt = my_ext_last_comp + Ext_TORVATRO
                sfile.filename_sans_ext = sfile.filename_sans_ext.Substring(0, sfile.filename_sans_ext.Length - my_ext_last_comp.Length)
            End If

        End If

        '//////////////////// Return  ////////////////////

        Directory___SaveFileDialog = sfile

    End Function

    ''' <summary>
    ''' Returns the chosen folder with a trailing "\", or "" on cancel. start_directory is applied
    ''' only if it is non-empty and exists. Otherwise the dialog keeps whatever SelectedPath the
    ''' caller's object already holds.
    ''' </summary>
    Function Directory___FolderBrowserDialog(ByRef my_folderbrowser As System.Windows.Forms.FolderBrowserDialog, ByVal title As String, Optional ByVal start_directory As String = "") As String

        My_FolderBrowser.Description = title
        My_FolderBrowser.ShowNewFolderButton = True
        If start_directory <> "" And IO.Directory.Exists(start_directory) Then
            My_FolderBrowser.selectedPath = start_directory
        End If

        If My_FolderBrowser.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Directory___FolderBrowserDialog = My_FolderBrowser.selectedPath + "\"

        Else
            Directory___FolderBrowserDialog = ""

        End If
    End Function

    ''' <summary>
    ''' Empties the folder first, because Directory.Delete without the recursive flag only removes
    ''' an empty folder. Any exception sets err to True. When the folder does not exist, Clear
    ''' reports no error, but Delete then throws and err ends True.
    ''' </summary>
    Sub Directory___Delete_Folder(ByVal my_folder As String, ByRef err As Boolean)

        Try

            ' efface tous les fichiers sous-jacents  ( + folders)

            Directory___Clear_Folder_including_Child(my_folder, err)

            ' efface le folder vide 

            System.IO.Directory.Delete(my_folder)

        Catch ex As Exception

            err = True
        End Try
    End Sub

    ''' <summary>
    ''' Deletes every subfolder, recursively, and every file directly in my_folder, but keeps
    ''' my_folder itself. An attempt that throws is retried up to 5 attempts in all, 200 ms apart. A
    ''' missing folder counts as success. err is False only if one attempt completes.
    ''' </summary>
    Sub Directory___Clear_Folder_including_Child(ByVal my_folder As String, ByRef err As Boolean)

        err = True

        If System.IO.Directory.Exists(my_folder) Then

            Dim i As Integer = 0
            Dim nb_trial As Integer = 5

            Do While True

                Try
                    ' Each retry lists the folder again, so items removed by an earlier partial
                    ' attempt are not tried twice.
                    i += 1

                    ' effacement de tous les sous folders + files 

                    Dim myfolders As String() = System.IO.Directory.GetDirectories(my_folder)
                    Dim mydir As String
                    For Each mydir In myFolders
                        System.IO.Directory.Delete(mydir, True)
                    Next

                    ' effacement de tous les files de mon_folder

                    Dim myfiles As String() = System.IO.Directory.GetFiles(my_folder)
                    Dim myfile As String
                    For Each myfile In myfiles
                        System.IO.File.Delete(myfile)
                    Next
                    err = False

                Catch ex As Exception

                    If i < nb_trial Then
                        System.Threading.Thread.Sleep(200)
                        ' Continue Do skips the Exit Do below. That line is reached only after a
                        ' full success or after the fifth failure, so the worst case waits 4 × 200
                        ' = 800 ms.
                        Continue Do
                    Else
                        err = True
                    End If

                End Try
                Exit Do
            Loop

        Else
            err = False
        End If

    End Sub

    ''' <summary>
    ''' Both directories must end with "\", since the paths are concatenated. A missing source does
    ''' nothing. An existing target is replaced only when erase_if_already_exist is True, and is
    ''' otherwise left as it is. Errors from Delete or Copy are not caught.
    ''' </summary>
    Sub Directory___File_Copy_and_Rename(ByVal source_dir As String, ByVal filename_with_ext As String, ByVal target_dir As String, Optional ByVal new_filename_with_ext As String = "", Optional ByVal erase_if_already_exist As Boolean = True)

        Dim filepath_source As String = source_dir + filename_with_ext

        If My.Computer.FileSystem.FileExists(filepath_source) Then

            Dim filepath_target As String
            ' An empty new name keeps the source's file name.
            If new_filename_with_ext <> "" Then
                filepath_target = target_dir + new_filename_with_ext
            Else
                filepath_target = target_dir + filename_with_ext
            End If

            If My.Computer.FileSystem.FileExists(filepath_target) Then    '  target file already exist

                If erase_if_already_exist Then
                    System.IO.File.Delete(filepath_target)
                    System.IO.File.Copy(filepath_source, filepath_target)
                End If

            Else
                System.IO.File.Copy(filepath_source, filepath_target)
            End If

        End If
    End Sub

    Function Directory___Check_if_File_Exist(ByVal file_full_path As String) As Boolean
        Directory___Check_if_File_Exist = My.Computer.FileSystem.FileExists(file_full_path)
    End Function

    ''' <summary>
    ''' Returns the full path of the last file in mon_dossier whose path ends with ext_avec_pt, in
    ''' GetFiles order, or "" when none matches. Subfolders are not searched.
    ''' </summary>
    Function Directory___Get_FilePath_from_its_Extension(ByVal mon_dossier As String, ByVal ext_avec_pt As String) As String

        Dim filefinal As String = ""

        Dim ext_size As Integer = ext_avec_pt.Length
        Dim filepaths() As String = System.IO.Directory.GetFiles(mon_dossier)
        For Each filepath As String In filepaths
            ' A suffix test on the whole path, so ".txt" matches "C:\d\x.txt". A path shorter than
            ' the extension would make Substring throw.
            If filepath.Substring(filepath.length - ext_size, ext_size) = ext_avec_pt Then
                filefinal = filepath
            End If
        Next

        Return filefinal

    End Function

    ''' <summary>
    ''' Uses the same suffix test as Directory___Get_FilePath_from_its_Extension and does not stop
    ''' early. It returns True if any file matches.
    ''' </summary>
    Function Directory___Check_if_FileType_is_Present(ByVal mon_dossier As String, ByVal ext_avec_pt As String) As Boolean
        Dim ext_present As Boolean = False
        Dim ext_size As Integer = ext_avec_pt.Length
        Dim filepaths() As String = System.IO.Directory.GetFiles(mon_dossier)
        For Each filepath As String In filepaths
            If filepath.Substring(filepath.length - ext_size, ext_size) = ext_avec_pt Then
                ext_present = True
            End If
        Next
        Return ext_present
    End Function

    Function Directory___Get_Folder_from_Fullpath(ByVal fullpath As String) As String
        Dim folder As String = Path.GetDirectoryName(fullpath)
        ' Appends "\" unless the folder already ends with one, so a folder that already ends with
        ' "\" is not doubled. When GetDirectoryName returns Nothing, as for a root, VB treats
        ' Nothing + "\" as "\".
        If folder Is Nothing OrElse Not folder.EndsWith("\") Then folder = folder + "\"
        Return folder
    End Function

    Function Directory___Get_Filename_from_Fullpath(ByVal fullpath As String, Optional ByVal with_extension As Boolean = True) As String
        Dim filename As String = ""
        If with_extension Then
            filename = Path.GetFileName(fullpath)
        Else
            ' Path.GetFileNameWithoutExtension removes only the last dotted part, so this gives no
            ' special treatment to two-part Ext_TORVATRO names.
            filename = Path.GetFileNameWithoutExtension(fullpath)
        End If
        Return filename
    End Function

    Function Directory___Get_Extension_from_Fullpath(ByVal fullpath As String, Optional with_point As Boolean = True) As String
        Dim extension As String = ""
        extension = Path.GetExtension(fullpath)
        If with_point = False Then
            ' Drops the leading dot. The path must have an extension, since an empty one gives
            ' Substring a length of -1.
            extension = extension.Substring(1, Len(extension) - 1)
        End If
        Return extension
    End Function

    ''' <summary>
    ''' Finds chr scanning from the start or the end, then returns the text before or after it, with
    ''' or without chr. Example: "run.b" with "." and DEPUIS_FIN sets i = 3. AVANT_CHR_SANS_CHR
    ''' gives "run", AVANT_CHR_AVEC_CHR "run.", APRES_CHR_SANS_CHR "b" and APRES_CHR_AVEC_CHR ".b".
    ''' </summary>
    Function String___Extrait_Partie_Avant_ou_Apres_un_Caractere(ByVal texte As String, ByVal chr As String, ByVal AVANT_ou_APRES_chr As String, ByVal AVEC_ou_SANS_chr As String, ByVal DEPUIS_FIN_ou_DEBUT As String) As String

        Dim str As String = ""
        Dim i As Integer

        ' An unrecognised direction leaves i at 0. An unrecognised before/after and with/without
        ' pair returns "". Only the first character of chr is compared with each Char of texte.
        Select Case DEPUIS_FIN_ou_DEBUT
            Case "DEPUIS_DEBUT"
                i = 0
                Do Until texte(i) = chr
                    i += 1
                Loop
            Case "DEPUIS_FIN"
                i = Len(texte) - 1
                Do Until texte(i) = chr
                    i -= 1
                Loop
        End Select

        Select Case AVANT_ou_APRES_chr + "_" + AVEC_ou_SANS_chr
            Case "AVANT_CHR_SANS_CHR"
                str = texte.Substring(0, i)
            Case "AVANT_CHR_AVEC_CHR"
                str = texte.Substring(0, i + 1)
            Case "APRES_CHR_SANS_CHR"
                str = texte.Substring(i + 1, Len(texte) - i - 1)
            Case "APRES_CHR_AVEC_CHR"
                str = texte.Substring(i, Len(texte) - i)
        End Select

        Return str
    End Function

    ''' <summary>
    ''' The listed drive with the longest root that starts the path, such as "C:\" or a mount point,
    ''' or Nothing for a path on no listed drive (a share without a drive letter).
    ''' </summary>
    Function Directory___Drive_of(ByVal full_path As String) As System.IO.DriveInfo
        Dim drive As System.IO.DriveInfo = Nothing
        For Each d As System.IO.DriveInfo In System.IO.DriveInfo.GetDrives()
            ' The case-insensitive prefix test lets "c:\x" match drive "C:\". A match replaces the
            ' current choice only when its root is strictly longer, so the deepest listed mount
            ' point wins.
            If full_path.StartsWith(d.Name, StringComparison.OrdinalIgnoreCase) AndAlso (drive Is Nothing OrElse d.Name.Length > drive.Name.Length) Then drive = d
        Next
        Return drive
    End Function

End Module

' Event handlers of the import form that turn the user's option choices into form-level flags,
' refresh the dependent controls after each change, and run the import itself. Each handler does
' nothing while EventsOn is False, so control changes made in that state leave the flags
' untouched. The import button checks that at least one output is chosen and asks before
' overwriting existing kiku/cali files or export folders. It then prompts for the source file and
' passes its path to Lecture_Patterns, calling MAIN.check_if_kiku and closing the form only when
' that reading succeeds.
Option Explicit On
Imports System.Drawing.Imaging
Imports System.IO

Partial Public Class import_patterns
    Inherits System.Windows.Forms.Form

    ' *************************************************************************************************************
    ' ******************************************* INFO SUR LES FICHIERS *******************************************
    ' *************************************************************************************************************

    ' *************************************************************************************************************
    ' ****************************** INFO SUR LES DOCUMENTS LUS ET CREES ******************************************
    ' *************************************************************************************************************



    ' *************************************************************************************************************
    ' ************************************ OPTIONS D'IMPORTATION **************************************************
    ' *************************************************************************************************************

    Private Sub CBox_Oxford_Filename_Format_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CBox_Oxford_Filename_Format.SelectedIndexChanged
        If EventsOn = True Then

            ' SelectedItem is compared against the literal combo box texts. For example,
            ' "mydataname_N (X varying first)" stores "N_X". An item matching no case leaves
            ' Oxford_Filename_Format at its previous value.
            Select Case CBox_Oxford_Filename_Format.SelectedItem
                Case "mydataname_Y_X"
                    Oxford_Filename_Format = "Y_X"
                Case "mydataname_X_Y"
                    Oxford_Filename_Format = "X_Y"
                Case "mydataname_N (X varying first)"
                    Oxford_Filename_Format = "N_X"
                Case "mydataname_N (Y varying first)"
                    Oxford_Filename_Format = "N_Y"
            End Select

            ' The filename info label is refreshed after the format is stored, so it reflects the
            ' new choice.
            GUI_Update___Lbl_Filename_Info()

        End If
    End Sub


    Private Sub CB_Kiku_File_CheckedChanged(sender As Object, e As EventArgs) Handles CB_Kiku_File.CheckedChanged
        If EventsOn = True Then
            If CB_Kiku_File.Checked = True Then
                Kiku_File = True
            Else
                Kiku_File = False
                ' The warning appears only when the box is unchecked. The flag is already False at
                ' that point, and the message does not undo the user's choice.
                MsgBox___Warning_OK("The *.kiku.file won't be created. This file containing all electron diffraction patterns is required for the HR-EBSD/TKD analysis.")
            End If


            ' Options are refreshed before the import button, after the flag has changed, so both
            ' read the current Kiku_File value.
            GUI_Update___Options()
            GUI_Update___Btn_Import()
        End If
    End Sub

    Private Sub CB_Calibration_File_CheckedChanged(sender As Object, e As EventArgs) Handles CB_Calibration_File.CheckedChanged
        If EventsOn = True Then
            If CB_Calibration_File.Checked = True Then
                Cali_File = True
            Else
                Cali_File = False
                ' Unlike the kiku warning, this one presents the cali file as recommended rather
                ' than required, but the flag is cleared the same way.
                MsgBox___Warning_OK("The *.cali.file won't be created. This file containing local values of the projection geometry is not required, but recommanded for HR-EBSD/TKD analysis.")
            End If

            GUI_Update___Options()
            GUI_Update___Btn_Import()
        End If
    End Sub
    ''' <summary>
    ''' Export_Raw simply mirrors the checkbox and shows no warning. The refresh calls below follow
    ''' the same order as the other option handlers.
    ''' </summary>
    Private Sub CB_Export_Raw_CheckedChanged(sender As Object, e As EventArgs) Handles CB_Export_Raw.CheckedChanged
        If EventsOn = True Then
            If CB_Export_Raw.Checked = True Then
                Export_Raw = True
            Else
                Export_Raw = False
            End If

            GUI_Update___Options()
            GUI_Update___Btn_Import()
        End If
    End Sub

    ''' <summary>
    ''' Export_Tiff mirrors its checkbox in the same way as Export_Raw.
    ''' </summary>
    Private Sub CB_Export_Tiff_CheckedChanged(sender As Object, e As EventArgs) Handles CB_Export_Tiff.CheckedChanged
        If EventsOn = True Then
            If CB_Export_Tiff.Checked = True Then
                Export_Tiff = True
            Else
                Export_Tiff = False
            End If

            GUI_Update___Options()
            GUI_Update___Btn_Import()
        End If
    End Sub


    Private Sub Btn_import_Pattern_Click(sender As Object, e As EventArgs) Handles Btn_import_Pattern.Click
        If EventsOn = True Then

            ' *************************************************************************************************************
            ' **************************************** On vérifie que des fichiers sont créés *****************************
            ' *************************************************************************************************************
            If Kiku_File = False And Export_Raw = False And Export_Tiff = False And Cali_File = False Then
                ' With all four flags False there is nothing to write, so the import stops before
                ' any file or folder is touched.
                MsgBox___OK("You must select at least one file to create.")
                Exit Sub
            End If

            ' *************************************************************************************************************
            ' ************* On vérifie qu'un fichier de données du même nom n'existe pas déjà *************************
            ' *************************************************************************************************************

            KIKU_fullpath = KIKU_File_Info.folder & KIKU_File_Info.filename_sans_ext & GV_EBSD.Ext_KIKU
            ' Both paths are built from KIKU_File_Info by direct concatenation, with no separator
            ' inserted. The export folders below insert a backslash instead.
            CALI_fullpath = KIKU_File_Info.folder & KIKU_File_Info.filename_sans_ext & GV_EBSD.Ext_CALI
            ' The check runs whatever Kiku_File and Cali_File are set to. Either file existing
            ' triggers a single combined prompt.
            If Directory___Check_if_File_Exist(KIKU_fullpath) = True Or Directory___Check_if_File_Exist(CALI_fullpath) = True Then
                Dim MyAnswer As Boolean
                MyAnswer = MsgBox___Warning_YesNo("A *.kiku.torvatro or a *.cali.torvatro file named """ & KIKU_File_Info.filename_sans_ext & """ already exists in your directory: " & KIKU_File_Info.folder & "." & vbCrLf & "Loading patterns will overwrite it! Do you want to continue anyway?")
                ' Declining here aborts before any export folder is created or cleared.
                If MyAnswer = False Then Exit Sub
            End If


            ' *************************************************************************************************************
            ' ********************* On prepare les dossiers d'exportation des fichiers de sortie **************************
            ' *************************************************************************************************************

            ' On vérifie si les dossiers de sortie sont créés SANS avoir besoin d'écraser: Si pas écraser => on arrete tout. 
            Dim Export_folder_fullpath_RAW As String = ""
            ' Both export paths stay empty when the matching export is off.
            Dim Export_folder_fullpath_TIFF As String = ""

            ' Export RAW
            If Export_Raw = True Then
                ' The RAW folder sits beside the working file: folder F and name S give F\S_RAW. A
                ' missing folder is created; an existing one is only reused after the user agrees
                ' to empty it.
                Export_folder_fullpath_RAW = TORVATRO_File_Info.folder & "\" & TORVATRO_File_Info.filename_sans_ext & "_RAW"
                If Directory.Exists(Export_folder_fullpath_RAW) = False Then
                    My.Computer.FileSystem.CreateDirectory(Export_folder_fullpath_RAW)
                Else
                    Dim MyAnswer As Boolean
                    MyAnswer = MsgBox___YesNo("The folder in which patterns will be exported as *.raw files already exists. Do you want to overwrite it? (existings files will be deleted first, which may take a long time)")
                    If MyAnswer = True Then
                        ' The existing folder is emptied in place rather than deleted and
                        ' recreated.
                        Directory___Clear_Folder_including_Child(Export_folder_fullpath_RAW, False)
                    Else
                        MsgBox___OK("Importation aborted.")
                        ' The RAW step runs first, so by the time the TIFF prompt is declined the
                        ' RAW folder may already have been created or emptied.
                        Exit Sub
                    End If
                End If
            End If

            ' Export Tiff
            If Export_Tiff = True Then
                ' Same naming as the RAW folder, with the suffix _TIFF.
                Export_folder_fullpath_TIFF = TORVATRO_File_Info.folder & "\" & TORVATRO_File_Info.filename_sans_ext & "_TIFF"
                If Directory.Exists(Export_folder_fullpath_TIFF) = False Then
                    My.Computer.FileSystem.CreateDirectory(Export_folder_fullpath_TIFF)
                Else
                    Dim MyAnswer As Boolean
                    MyAnswer = MsgBox___YesNo("The folder in which patterns will be exported as *.tiff files already exists. Do you want to overwrite it? (existings files will be deleted first, which may take a long time)")
                    If MyAnswer = True Then
                        Directory___Clear_Folder_including_Child(Export_folder_fullpath_TIFF, False)
                    Else
                        MsgBox___OK("Importation aborted.")
                        Exit Sub
                    End If
                End If
            End If

            ' *************************************************************************************************************
            ' *********************************** On lance l'importation (avec recup du path) *****************************
            ' *************************************************************************************************************

            OpenFileDialog_ImportPatterns.Multiselect = False
            ' Multiselect is switched off just before opening the dialog, so a single data file or
            ' first pattern is chosen. The dialog starts in the working file's folder and is
            ' limited to Allowed_Extension.
            SelectedFile_Info = Directory___OpenFileDialog(OpenFileDialog_ImportPatterns, TORVATRO_File_Info.folder, "Select the data or the first pattern to import.", Allowed_Extension, Nothing)

            ' *************************************************************************************************************
            ' ********************************************** On lance l'importation ***************************************
            ' *************************************************************************************************************

            If SelectedFile_Info.fullpath <> Nothing Then

                ' Only a True result from Lecture_Patterns leads to the success message and
                ' closing the form. On False the form stays open with the chosen options intact.
                If Lecture_Patterns(SelectedFile_Info.fullpath) = True Then
                    ' The message depends on the flag combination. Cali only names the cali file,
                    ' kiku only names the kiku file, and any other combination, such as both files
                    ' or exports only, gives the generic message.
                    If Cali_File = True And Kiku_File = False Then
                        MsgBox___Success_OK("The File: " & TORVATRO_File_Info.filename_sans_ext & GV_EBSD.Ext_CALI & " was created in your working directory.")
                    ElseIf Cali_File = False And Kiku_File = True Then
                        MsgBox___Success_OK("The File: " & TORVATRO_File_Info.filename_sans_ext & GV_EBSD.Ext_KIKU & " was created in your working directory.")
                    Else
                        MsgBox___Success_OK("Importation completed. The created files are located in your working directory.")
                    End If
                    ' MAIN.check_if_kiku runs before Me.Close, while this form still exists.
                    MAIN.check_if_kiku()
                    Me.Close()
                End If


            End If

        End If
    End Sub

End Class

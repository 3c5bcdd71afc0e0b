Imports Accord.Math
Imports Accord.Math.Optimization
Imports Accord.Statistics
Imports System.Diagnostics
Imports System.IO
Imports System.Management
Imports System.Threading
Imports System.Math


Imports system.windows.media
Imports system.windows.media.media3d
Imports System.Windows
Imports System.Windows.Controls
Imports System.Windows.Shapes
Imports WpfControlLibrary3D

Imports System.Windows.Forms.DataVisualization
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.ComponentModel

Imports NationalInstruments
Imports NationalInstruments.DAQmx
Imports Microsoft.Win32
Imports Accord.Imaging
Imports LiveCharts
Imports LiveCharts.Wpf


Partial Public Class HR_EBSD
    Inherits System.Windows.Forms.Form

    Private Sub Btn_TAB_Sol_LoadCali_Click(sender As Object, e As EventArgs) Handles Btn_TAB_Sol_LoadCali.Click
        ' While EventsOn is False, this and the other handlers below ignore events and leave state
        ' unchanged.
        If Not EventsOn Then Exit Sub

        'If currently TAB1 is enabled: check if user wants to load a file and then open the "open file dialog"
        If TAB_Sol_CaliFile_Loaded = False Then
            'Launch the "open file" dialog and check if the user selected a file
            With OpenFileDialog_HR_EBSD
                'This command will open a dialog window to ask the user selecting a file: OPEN a folder Or File
                Dim fichinfo = Directory___OpenFileDialog(OpenFileDialog_HR_EBSD, KIKU_File_Info.folder,
                                                         "Select your calibration file (*" & Ext_CALI & ")",
                                                         Ext_CALI, Nothing)
                'With fichinfo, the chosen path will be returned If a file Is selected. NOTHING otherwise

                'If the user did select a file
                If fichinfo.fullpath IsNot Nothing Then

                    'Read the file.
                    'Check if the file is associated to the current kiku by ID_code
                    Dim erreur As Boolean
                    Dim lavrg_projgeo(2) As Single
                    ' One element each is enough here, because HR_EBSD___Read_CALI re-dimensions
                    ' these arrays to the map size stored in the file.
                    Dim lPCx(0), lPCy(0), lDD(0) As Single

                    'First: Read the calibration file
                    HR_EBSD___Read_CALI(fichinfo.fullpath, erreur, lavrg_projgeo, lPCx, lPCy, lDD, True)
                    ' A file whose map holds fewer points than the opened map cannot fill it.
                    If erreur = False And lPCx.Length < Map_NbpixX * Map_NbpixY Then
                        MsgBox___Fail_OK("CALIBRATION FILE: its map holds fewer points than the opened map.")
                        erreur = True
                    End If

                    'Note: The * file might not be loaded yet. Can't check if both * and CALI are associated on ID
                    'In order to do so we'll wait that the  *  file is loaded. (not at all map not loaded yet !)

                    'Second: If calfile was sucessfully read (not corrupted, not cross-section of another project)
                    If erreur = False Then
                        'Second : Save values into tempory variables
                        TAB_Config_PCX = lavrg_projgeo(0)
                        TAB_Config_PCY = lavrg_projgeo(1)
                        TAB_Config_DD = lavrg_projgeo(2)
                        ' The copy runs over the current map size, Map_NbpixX * Map_NbpixY. The
                        ' calibration maps, sized from the file's own nx and ny, hold at least
                        ' that many points, since a smaller file was refused above.
                        ReDim TAB_Config_PCx_Local(Map_NbpixX * Map_NbpixY - 1)
                        ReDim TAB_Config_PCy_Local(Map_NbpixX * Map_NbpixY - 1)
                        ReDim TAB_Config_DD__Local(Map_NbpixX * Map_NbpixY - 1)
                        For Ipt = 0 To Map_NbpixX * Map_NbpixY - 1
                            TAB_Config_PCx_Local(Ipt) = lPCx(Ipt)
                            TAB_Config_PCy_Local(Ipt) = lPCy(Ipt)
                            TAB_Config_DD__Local(Ipt) = lDD(Ipt)
                        Next
                        ' Values read from a calibration file are taken as pixels, with no unit
                        ' conversion pending.
                        TAB_Config_AvrgProjGeom_Unit = "Pixel"
                        TAB_Config_AvrgProjGeom_Convert = False

                        'Third: copy the calfile into the working directory for later use.
                        Directory___File_Copy_and_Rename(fichinfo.folder, fichinfo.filename_avec_ext,
                                                        Path_Folder_HREMtmp, Fich_CALI, True)
                        'NOTE: Do not include extension in the new name of the file. It's automatically added into the function.

                        TAB_Sol_CaliFile_Loaded = True
                        ' Marks the calibration as loaded by the user rather than restored from a
                        ' previous analysis.
                        TAB_Sol_CaliFile_Loaded_From_PrevAnalysis = False
                        TAB_Sol___Update_GUI___Panel_Probe_Displacement()
                        TAB_Config___Update_GUI___Panel_ProjGeom()

                        'The end. Wait for *  file to be loaded in order to check if *  and * .CALI file are indeed associated
                        'via ID_code. (do not load two files that have nothing to do with each other)
                    End If

                End If


            End With

        Else
            'If currently TAB1 disabled: ask the user if he wants to disable it.
            Dim msgreponse As Boolean = MsgBox___Warning_YesNo("Do you want to unload the calibration file ?" & vbCrLf & vbCrLf & "NB: Unloading required before loading another file.")
            ' Unloading only resets the flags and refreshes the panels. The PC and DD arrays keep
            ' their last values until the next load overwrites them.
            If msgreponse Then
                'Do disable TAB1
                TAB_Sol_CaliFile_Loaded = False
                TAB_Sol_VaryingProjGeom = False
                TAB_Sol_CaliFile_Loaded_From_PrevAnalysis = False
                TAB_Sol___Update_GUI___Panel_Probe_Displacement()
                TAB_Config___Update_GUI___Panel_ProjGeom()
            End If
        End If


    End Sub

    ''' <summary>
    ''' Reads a calibration file laid out as the six characters "HREBSD", the sixteen characters
    ''' "CALIBRATION_FILE", an Int32 version, a Single ID code, three Single averages, Int32 nx and
    ''' ny, then nx*ny Singles each for PCx, PCy and DD. Every failure shows its own message and
    ''' leaves erreur True.
    ''' </summary>
    Public Sub HR_EBSD___Read_CALI(ByVal path As String,
                                            ByRef erreur As Boolean,
                                           ByRef avrg_projgeo() As Single,
                                           ByRef PCx() As Single,
                                           ByRef PCy() As Single,
                                           ByRef DD() As Single,
                                           Optional ByVal check_id_code As Boolean = True)
        ' Set before anything is read so that every early Exit Sub and the Catch report failure.
        ' Only the final line of a complete read clears it.
        erreur = True
        Dim file_inside_folder As Int32 = FreeFile()
        Try
            FileOpen(file_inside_folder, path, OpenMode.Binary, OpenAccess.Default)
            Dim version_read As Int32
            Dim code_fichier_read As Single
            Dim xmoy_read As Single
            Dim ymoy_read As Single
            Dim zmoy_read As Single
            Dim map_nx_read As Int32
            Dim map_ny_read As Int32

            'begin reading the file: first check that the file is a HREBSD cali file
            Dim hrebsd_str As String = ""
            Dim lechar As Char
            ' The counts 6 and 16 must equal the lengths of the two tags written by
            ' HR_EBSD___Write_CALI.
            For rc = 0 To 5
                FileGet(file_inside_folder, lechar)
                hrebsd_str &= lechar
            Next
            If hrebsd_str <> "HREBSD" Then
                MsgBox___Fail_OK("CALIBRATION FILE: This is not a calibration file." & vbCrLf &
                                "Header [#1] is """ & hrebsd_str & """ instead of ""HREBSD"".")
                FileClose(file_inside_folder)
                Exit Sub
            End If

            'check that the file is a CALI cali file
            Dim cali_str As String = ""
            Dim lechar_BIS As Char
            For rc = 0 To 15
                FileGet(file_inside_folder, lechar_BIS)
                cali_str &= lechar_BIS
            Next
            If cali_str <> "CALIBRATION_FILE" Then
                MsgBox___Fail_OK("CALIBRATION FILE: not a calibration file." & vbCrLf &
                                "Header [#2]  is  """ & cali_str & """ instead of ""CALIBRATION_FILE"".")
                FileClose(file_inside_folder)
                Exit Sub
            End If

            'checking the version of hrebsd software used to create this HREM file.
            FileGet(file_inside_folder, version_read)
            ' Only a lower bound is checked, so files written by a newer version are read too.
            If version_read < HREBSD_Version_OldestSupp Then
                MsgBox___Fail_OK("CALIBRATION FILE: obsolete." & vbCrLf &
                                "Version """ & version_read.ToString & """ is no longer supported.")
                FileClose(file_inside_folder)
                Exit Sub
            End If

            'reading association with current *xstp_kiku file 
            FileGet(file_inside_folder, code_fichier_read)
            ' With check_id_code False the file is accepted whatever project it was written for.
            If check_id_code Then
                ' An ID code of 0 passes for any project. Any other value must equal
                ' lo_EBSD.lecodefichier exactly, compared as a Single.
                If code_fichier_read <> lo_EBSD.lecodefichier And code_fichier_read <> 0 Then
                    MsgBox___Fail_OK("CALIBRATION FILE: not associated with the opened *" & Ext_KIKU & " file." & vbCrLf &
                               "Read ID: """ & code_fichier_read.ToString & """ / Expected: """ & lo_EBSD.lecodefichier.ToString & """.")
                    FileClose(file_inside_folder)
                    Exit Sub
                End If
            End If

            'reading PC and PC II for the projection center calibration
            FileGet(file_inside_folder, xmoy_read)
            FileGet(file_inside_folder, ymoy_read)
            FileGet(file_inside_folder, zmoy_read)

            'reading the size of saved PC and DD maps
            FileGet(file_inside_folder, map_nx_read)
            FileGet(file_inside_folder, map_ny_read)

            ' Sizes come from the file, not from the open map, and replace the caller's arrays.
            ' For example nx = 200 and ny = 150 give 30000 elements, indices 0 to 29999. These
            ' arrays are already replaced when a later read throws, even though erreur stays True.
            ReDim PCx(map_nx_read * map_ny_read - 1)
            ReDim PCy(map_nx_read * map_ny_read - 1)
            ReDim DD(map_nx_read * map_ny_read - 1)
            ' FileGet fills as many Singles as the array holds, so each ReDim must come before its
            ' read.
            FileGet(file_inside_folder, PCx)
            FileGet(file_inside_folder, PCy)
            FileGet(file_inside_folder, DD)

            ' The averages reach the caller only after all three maps are read, so a failed read
            ' leaves avrg_projgeo untouched.
            avrg_projgeo(0) = xmoy_read
            avrg_projgeo(1) = ymoy_read
            avrg_projgeo(2) = zmoy_read

            FileClose(file_inside_folder)
            erreur = False

        Catch ex As Exception
            FileClose(file_inside_folder)
            MsgBox___Fail_OK("CALIBRATION FILE: error while reading. Your file seems corrupted.")
        End Try


    End Sub
    ''' <summary>
    ''' Writes the layout that HR_EBSD___Read_CALI expects, field for field. avrg_projgeo must hold
    ''' exactly three values, and map_nx * map_ny must equal the length of PCx, PCy and DD, because
    ''' the reader sizes its arrays from those two numbers. A failure shows no message and only
    ''' leaves erreur True.
    ''' </summary>
    Public Sub HR_EBSD___Write_CALI(ByVal path As String,
                                         ByRef erreur As Boolean, 'Check if an error occured when writting the calibration file.
                                         ByVal code_fichier As Single,
                                         ByVal map_nx As Int32,
                                         ByVal map_ny As Int32,
                                         ByVal avrg_projgeo() As Single,
                                         ByVal PCx() As Single,
                                         ByVal PCy() As Single,
                                         ByRef DD() As Single)

        erreur = True
        Dim file_inside_folder As Int32 = FreeFile()
        Try
            'Open or create the file for writing
            FileOpen(file_inside_folder, path, OpenMode.Binary, OpenAccess.Default)

            'Put the file components IN the * file
            'Add the fichier_HREBSD String
            FilePut(file_inside_folder, "HREBSD")
            'Add the fichier_HREBSD String
            FilePut(file_inside_folder, "CALIBRATION_FILE")
            'add the version
            FilePut(file_inside_folder, HREBSD_Version)
            'add the code_fichier 
            FilePut(file_inside_folder, code_fichier)
            'add the projection geometry (averaged over all measurement points)
            FilePut(file_inside_folder, avrg_projgeo)
            'add the map size
            FilePut(file_inside_folder, map_nx)
            FilePut(file_inside_folder, map_ny)
            'add the PC and PC II for the projection center calibration
            FilePut(file_inside_folder, PCx)
            FilePut(file_inside_folder, PCy)
            FilePut(file_inside_folder, DD)

            FileClose(file_inside_folder)
            erreur = False

        Catch ex As Exception
            FileClose(file_inside_folder)
        End Try

    End Sub

    Private Sub RB_TAB_Sol_Cmp_FiniteRot_Click(sender As System.Object, e As System.EventArgs) Handles RB_TAB_Sol_Cmp_FiniteRot.Click
        If EventsOn = False Then Exit Sub
        If RB_TAB_Sol_Cmp_FiniteRot.Checked = True Then
            ' Both framework tags are 16 characters long. Trailing underscores pad "INFINITESIMAL"
            ' to that length.
            TAB_Sol_Cmp_Framework = "FINITE_ROTATIONS"
        End If
        TAB_Sol___Update_GUI___Panel_Framework()
    End Sub
    Private Sub RB_TAB_Sol_Cmp_Infinitesimal_Click(sender As System.Object, e As System.EventArgs) Handles RB_TAB_Sol_Cmp_Infinitesimal.Click
        If EventsOn = False Then Exit Sub
        If RB_TAB_Sol_Cmp_Infinitesimal.Checked = True Then
            TAB_Sol_Cmp_Framework = "INFINITESIMAL___"
        End If
        TAB_Sol___Update_GUI___Panel_Framework()
    End Sub

    Private Sub NUD_TAB_Sol_Material_PhaseID_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NUD_TAB_Sol_Material_PhaseID.ValueChanged
        If EventsOn = False Then Exit Sub
        TAB_Sol_Material_Current_PhaseID = NUD_TAB_Sol_Material_PhaseID.Value
        TAB_Sol___Update_GUI___Panel_Material()
    End Sub
    Private Sub CB_TAB_Sol_Material_TractionFree_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CB_TAB_Sol_Material_TractionFree.CheckedChanged
        If EventsOn = False Then Exit Sub
        If CB_TAB_Sol_Material_TractionFree.Checked = True Then
            TAB_Sol_Material_TractionFree = True
        Else
            TAB_Sol_Material_TractionFree = False
        End If
        TAB_Sol___Update_GUI___Panel_Material()
    End Sub
    Private Sub CB_Material_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CBox_TAB_Sol_Material_Name.SelectedIndexChanged
        If EventsOn = False Then Exit Sub

        Dim lcurrentphaseid As Int32 = TAB_Sol_Material_Current_PhaseID
        Dim lNom As String = CBox_TAB_Sol_Material_Name.SelectedItem
        Dim lFich As String = Material___Get_Filename_from_Material_Name(lNom, True)

        ' For a missing or unreadable file, Material___Read_File returns Nothing: the phase keeps
        ' its former material, which the panel shows again.
        Dim lprop As Structure_properties = Material___Read_File(Path_Folder_Material & lFich, False)
        If lprop Is Nothing Then
            TAB_Sol___Update_GUI___Panel_Material()
            Exit Sub
        End If
        ' The name, filename and properties for this phase are stored together.
        TAB_Sol_Material_List_Names(lcurrentphaseid) = lNom
        TAB_Sol_Material_List_Filename_with_Ext(lcurrentphaseid) = lFich
        TAB_Sol_Material_List_Propert(lcurrentphaseid) = lprop
        TAB_Sol___Update_GUI___Material___TB_Cijkl(lprop.Cijkl)
    End Sub
    Private Sub Btn_TAB_Sol_Material_Refresh_Click(sender As Object, e As EventArgs) Handles Btn_TAB_Sol_Material_RefreshList.Click
        Dim bypass_completely As Boolean
        bypass_completely = True

        Dim erreur_anormale As Boolean
        TAB_Sol___Update_GUI___Material___Refresh_List_ComboBox(erreur_anormale)
        If erreur_anormale = False Then
            MsgBox___Success_OK("Your materials properties have been successfully loaded.")
            TAB_Sol___Update_GUI___Panel_Material()
        ElseIf erreur_anormale = bypass_completely Then
            MsgBox___Fail_OK("An Error occured While reading your material files.")
            Exit Sub
        End If

    End Sub
    Private Sub Btn_TAB_Sol_Material_Edit_Click(sender As Object, e As EventArgs) Handles Lbl__TAB_Sol_Material_Edit.Click, Btn_TAB_Sol_Material_Edit.Click
        If EventsOn = False Then Exit Sub

        Try
            Dim lFich As String = TAB_Sol_Material_List_Filename_with_Ext(TAB_Sol_Material_Current_PhaseID)
            ' Starting a folder path opens it in the shell's file explorer.
            Process.Start(Path_Folder_Material)
        Catch ex As Exception
            MsgBox___Fail_OK("Unable To open yoyur file explorer.")
        End Try
    End Sub

    Private Sub NUD_TAB_Sol_Cmp_NbCoresUsed_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NUD_TAB_Sol_Cmp_NbCoresUsed.ValueChanged
        If EventsOn = False Then Exit Sub
        TAB_Sol_PC_NbCoresUsed = NUD_TAB_Sol_Cmp_NbCoresUsed.Value
    End Sub
    Private Sub NUD_TAB_Sol_Cmp_AutoSave_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NUD_TAB_Sol_Cmp_AutoSave.ValueChanged
        If EventsOn = False Then Exit Sub
        TAB_Sol_Cmp_AutoSave = NUD_TAB_Sol_Cmp_AutoSave.Value
    End Sub

    Private Sub NUD_TAB_Adv_Cmp_MinTaskSize_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NUD_TAB_Adv_Cmp_MinTaskSize.ValueChanged
        If EventsOn = False Then Exit Sub
        TAB_Adv_Cmp_MinTaskSize = NUD_TAB_Adv_Cmp_MinTaskSize.Value
    End Sub
    Private Sub CB_TAB_Adv_Cmp_HideConsole_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CB_TAB_Adv_Cmp_HideConsole.CheckedChanged
        If EventsOn = False Then Exit Sub
        If CB_TAB_Adv_Cmp_HideConsole.Checked = True Then
            TAB_Adv_Cmp_HideConsole = True
        Else
            TAB_Adv_Cmp_HideConsole = False
        End If
    End Sub
    Private Sub CB_TAB_Adv_Cmp_Randomize_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CB_TAB_Adv_Cmp_Randomize.CheckedChanged
        If EventsOn = False Then Exit Sub
        If CB_TAB_Adv_Cmp_Randomize.Checked = True Then
            TAB_Adv_Cmp_Randomize = True
        Else
            TAB_Adv_Cmp_Randomize = False
        End If
    End Sub

    '-----------------------------------------------------------------------      
    '     ---------------------------------------------
    'SECTION II: functions to manipulate  material files
    '     ---------------------------------------------
    '-----------------------------------------------------------------------      
    Private Function Material___Get_Filename_from_Material_Name(material_name As String,
                                                                Optional include_extension As Boolean = True) As String
        Material___Get_Filename_from_Material_Name = material_name
        If include_extension = True Then
            Material___Get_Filename_from_Material_Name &= Ext_MTRX
        End If
    End Function
    Private Function Material___Get_Material_Name_from_Filename(material_filename As String,
                                                                Optional ext_is_present As Boolean = True) As String
        Material___Get_Material_Name_from_Filename = ""
        Dim indexdebut As Int32 = 0
        Dim indexfin As Int32 = Len(material_filename)
        If ext_is_present = True Then
            Dim lgext As Int32 = Len(Ext_MTRX)
            ' Cuts Len(Ext_MTRX) characters from the end without checking that they are the
            ' extension. For example a 12-character name with a 5-character extension keeps its
            ' first 7 characters. A name shorter than the extension throws.
            Material___Get_Material_Name_from_Filename = material_filename.Substring(indexdebut,
                                                                                     indexfin - lgext)
        Else
            Material___Get_Material_Name_from_Filename = material_filename.Substring(indexdebut,
                                                                                     indexfin)
        End If
    End Function

    Private Function Material___Read_File(fullpath As String,
                                          Optional no_check As Boolean = False) As Structure_properties
        ' With no_check True, nothing is checked here and any exception reaches the caller.
        ' Material___Get_List relies on this.
        If no_check = True Then
            Material___Read_File = properties_from_fichier_material(fullpath)
        Else
            ' For a missing or unreadable file the function is never assigned and returns Nothing.
            If File.Exists(fullpath) = False Then
                MsgBox___Fail_OK("The file: " & fullpath & " does not exist.")
            Else
                'File is considered OK
                Try
                    Material___Read_File = properties_from_fichier_material(fullpath)
                Catch ex As Exception
                    Dim filename As String = Directory___Get_Filename_from_Fullpath(fullpath, True)
                    MsgBox___Fail_OK("The file: " & filename & " could not be read properly.")
                End Try
            End If
        End If
    End Function

    Public Function Material___Look_for_Material_having_same_Properties(la_prop_to_look_for As Structure_properties,
                                                                        folder_to_consider As String) As String
        Material___Look_for_Material_having_same_Properties = ""
        Dim flag_is_found As Boolean = False
        For Each fichage_propriete In IO.Directory.GetFiles(folder_to_consider, "*" & Ext_MTRX)
            ' Files whose path contains "0000_MATERIAL_FILE_EXAMPLE" are never matched.
            If fichage_propriete.IndexOf("0000_MATERIAL_FILE_EXAMPLE") < 0 Then
                Dim la_prop As Structure_properties = properties_from_fichier_material(fichage_propriete)
                If la_prop IsNot Nothing Then
                    ' The flag is overwritten on each file, but the result is set only on a match
                    ' and never reset. When several files match, the last one enumerated is
                    ' returned. With no match the result is an empty string.
                    flag_is_found = Material___Check_if_Properties_are_Identical(la_prop, la_prop_to_look_for)
                    If flag_is_found = True Then
                        Material___Look_for_Material_having_same_Properties = Directory___Get_Filename_from_Fullpath(fichage_propriete, True)
                    End If
                End If
            End If
        Next
    End Function
    Public Function Material___Check_if_Properties_are_Identical(prop_1 As Structure_properties,
                                                                 prop_2 As Structure_properties) As Boolean
        ' There is no early exit, so every field is compared. Values use exact equality with no
        ' tolerance. Each matrix must be at least as large as the loop bounds: 6x6, 3x3 and 3x6.
        Material___Check_if_Properties_are_Identical = True
        If prop_1.Nom <> prop_2.Nom Then Material___Check_if_Properties_are_Identical = False
        If prop_1.Comment <> prop_2.Comment Then Material___Check_if_Properties_are_Identical = False
        If prop_1.source <> prop_2.source Then Material___Check_if_Properties_are_Identical = False
        If prop_1.temperature <> prop_2.temperature Then Material___Check_if_Properties_are_Identical = False
        For ij1 = 0 To 5
            For ij2 = 0 To 5
                If prop_1.Cijkl(ij1, ij2) <> prop_2.Cijkl(ij1, ij2) Then Material___Check_if_Properties_are_Identical = False
            Next
        Next
        For ij1 = 0 To 2
            For ij2 = 0 To 2
                If prop_1.Mech_loss(ij1, ij2) <> prop_2.Mech_loss(ij1, ij2) Then Material___Check_if_Properties_are_Identical = False
            Next
        Next
        For ij1 = 0 To 2
            For ij2 = 0 To 2
                If prop_1.Therm_Exp(ij1, ij2) <> prop_2.Therm_Exp(ij1, ij2) Then Material___Check_if_Properties_are_Identical = False
            Next
        Next
        For ij1 = 0 To 2
            For ij2 = 0 To 2
                If prop_1.Therm_Con(ij1, ij2) <> prop_2.Therm_Con(ij1, ij2) Then Material___Check_if_Properties_are_Identical = False
            Next
        Next
        For ij1 = 0 To 2
            For ij2 = 0 To 2
                If prop_1.Elec_Resi(ij1, ij2) <> prop_2.Elec_Resi(ij1, ij2) Then Material___Check_if_Properties_are_Identical = False
            Next
        Next
        For ij1 = 0 To 2
            For ij2 = 0 To 5
                If prop_1.piez_elec(ij1, ij2) <> prop_2.piez_elec(ij1, ij2) Then Material___Check_if_Properties_are_Identical = False
            Next
        Next
    End Function

    ''' <summary>
    ''' When no file can be read, ret_names is never assigned and Nothing is returned, not an empty
    ''' array.
    ''' </summary>
    Public Function Material___Get_List(ByVal folder As String) As String()
        Dim files_str() As String = Directory.GetFiles(folder, "*" & Ext_MTRX)
        Dim ret_names() As String
        Dim idx As Int32 = -1
        Dim fnme As String

        For Each fich In files_str
            fnme = IO.Path.GetFileNameWithoutExtension(fich)
            Try
                'Check if the material file can be read
                'Check if Cijkl is OK
                If Material___Read_File(fich, True).Cijkl IsNot Nothing Then
                    idx += 1
                    ' Grows by one element for each material accepted.
                    ReDim Preserve ret_names(idx)
                    ret_names(idx) = fnme
                End If

            Catch ex As Exception
                'An error occured, the material will therefore be excluded
            End Try
        Next

        Return ret_names
    End Function


    '******************************************************************************************************************************************************************
    'Section III-2 : Running elastoplastic computation
    '******************************************************************************************************************************************************************

    Private Sub Btn_Run_Computation_Click(sender As Object, e As EventArgs) Handles Btn_TAB_Sol_Cmp_Start.Click
        If Not EventsOn Then Exit Sub
        Computation___Launch_Analysis()
    End Sub

    Private Sub Btn_PARA_Abort_Click(sender As Object, e As EventArgs) Handles Btn_TAB_Sol_Cmp_Abort.Click
        If Not EventsOn Then Exit Sub
        If MsgBox___Warning_YesNo("Do you really want to abort the current analysis?") Then
            Computation___Abort()
            TAB_Sol___Update_GUI___Computation()
        End If
    End Sub

    Private Sub Btn_TAB_Sol_Cmp_Refresh_Click(sender As Object, e As EventArgs) Handles Btn_TAB_Sol_Cmp_Refresh.Click
        If Not EventsOn Then Exit Sub
        'Merges all *  parts calculated in parralell
        If PARA_PRG_Total_Prct <= 0.01 Then MsgBox___OK("Current progress is 0%. Please wait for the first autosave and try again.") : Exit Sub
        Try
            debut_PGB_indet("Merging results")
            Dim erreur_grave As Boolean

            'Merging the * files
            erreur_grave = True
            Computation___Merge_Core_RESU_and_DICM_Files(erreur_grave)
            If erreur_grave Then MsgBox___Fail_OK("An error occured while merging RESU and/or DICM files, please contact support.")

            'Update progress
            Computation___Update_Progress_GV(erreur_grave)
            If erreur_grave Then MsgBox___Fail_OK("An error occured while updating progress.")

            'Update of GUI related to computation option (Tab1)
            TAB_Sol___Update_GUI___Computation___UpdateLbl()
            TAB_Sol___Update_GUI___Computation___Update_Chart()

            'Open the results
            HR_EBSD___Read_RESU(Path_Folder_HREMtmp & Fich_RESU, erreur_grave)
            If erreur_grave Then MsgBox___Fail_OK("An error occured while reading the result file.")
            HR_EBSD___Read_DICM(Path_Folder_HREMtmp & Fich_DICM, erreur_grave)
            If erreur_grave Then MsgBox___Fail_OK("An error occured while reading the DIC measurements file.")

            'Pre-computation of all maps are performed
            TAB_Res___precmp_All_Maps()
            If TAB_Adv_Authorized Then TAB_Adv___precmp_All_Maps()

            'Initialize the TAB_res___ draw of the map component
            fin_PGB_indet()

            If Tab_Control_HR_EBSD.Contains(TAB_Res) = False Then
                ' Invoke runs the block on the thread that owns the tab control.
                Tab_Control_HR_EBSD.Invoke(New Action(Sub()
                                                          ' Math.Min keeps the insert index valid when fewer
                                                          ' than six pages exist. With 4 pages the tab goes at
                                                          ' index 4, the end.
                                                          Tab_Control_HR_EBSD.TabPages.Insert(Math.Min(6, Tab_Control_HR_EBSD.TabPages.Count), TAB_Res)
                                                          TAB_Sol_NextPnl.Enabled = True
                                                          Tab_Control_HR_EBSD.SelectTab(TAB_Res)
                                                      End Sub))
                ' TAB_Adv is only added together with the first insertion of TAB_Res. Later
                ' refreshes take the Else branch and only replot.
                If TAB_Adv_Authorized AndAlso Tab_Control_HR_EBSD.Contains(TAB_Adv) = False Then
                    Tab_Control_HR_EBSD.Invoke(New Action(Sub()
                                                              Tab_Control_HR_EBSD.TabPages.Insert(Tab_Control_HR_EBSD.TabCount, TAB_Adv)
                                                              TAB_Adv___Update_GUI()
                                                          End Sub))
                End If
            Else
                TAB_Res___Plot_Maps()
            End If

            'All done
            affiche_les_bons_boutons()


        Catch ex As Exception
            fin_PGB_indet()
            MsgBox___OK("An error occured. Please wait few seconds and try later.")
        End Try

    End Sub

    Private Sub Computation___Launch_Analysis()
        Dim timer As Stopwatch = New Stopwatch()

        '---------------------------------------------------------
        'CHECK IF USER CAN START analysis
        '---------------------------------------------------------
        Dim flaggrave As Boolean = Computation___Launch_Analysis___Preliminary_Checks()
        '-----------------------------------------
        ' DEFINITION DE NOM DES FICHIERS 
        '-----------------------------------------

        'It's sure that kiku filename is laready loaded (it's the basis)
        'This file has the same extension as the *

        '-----------------------------------------
        ' LANCEMENT DE LA COMPUTATION GRACE À ELASTOPlastic CP iiième version par tâches (tasks)
        '-----------------------------------------
        If flaggrave = False Then
            'Kills any ongoing computation that may have been started before and not properly finished, stopped, or quitted.
            Computation___Try_Killing_all_TORVATRO_CC(TAB_Sol_PC_NbCoresTot)

            'checks whether the user defined a *  file name
            SavedHREM_Info = Directory___SaveFileDialog(SaveFileDialog_HR_EBSD, KIKU_File_Info.folder,
                                                         "Output file (*" & Ext_HREM & "). Save As...",
                                                         Ext_HREM, Nothing)
            If SavedHREM_Info.fullpath Is Nothing Then
                MsgBox___OK("Analysis cancelled. An output *.hrem.torvatro file has To be defined.")
            Else
                'Check whether the user defined a *  file with the appropriate extension
                If SavedHREM_Info.extension_avec_pt <> Ext_HREM Then
                    MsgBox___OK("You have To keep the " & Ext_HREM & " extension." & vbCrLf &
                                        "Please simply enter """ & SavedHREM_Info.filename_sans_ext & """ or """ &
                                        SavedHREM_Info.filename_sans_ext & Ext_HREM & """.")
                Else

                    '-----------------------------------------
                    ' PREPARATION DES PARAMETRES D ENTREE DU PROGRAMME Elastoplastic CP
                    '-----------------------------------------
                    'Preparation of the global variables for computation (CTRL file construction)

                    'Lock the GUI: disable computation related buttons and params, and solver live update graphs, 
                    HR_EBSD___Initialise_GV___Enable_GUI("RUNNINGANALYSIS")
                    ' The result tabs are removed while running, so results from an earlier run
                    ' cannot be viewed during the new one.
                    If Tab_Control_HR_EBSD.Contains(TAB_Res) = True Then Tab_Control_HR_EBSD.TabPages.Remove(TAB_Res)
                    If Tab_Control_HR_EBSD.Contains(TAB_Adv) = True Then Tab_Control_HR_EBSD.TabPages.Remove(TAB_Adv)

                    HREBSD___Update_GV___Grain_Ref_HREBSD()
                    'REF:FICHLEC_CTRL
                    HR_EBSD___Write_CTRL(Path_Folder_HREMtmp & Fich_CTRL)
                    '-----------------------------------------
                    ' PREPARATION DES DOSSIER / MATERIAUX ET LANCEMENT DU PROGRAMME Elastoplastic CP
                    '-----------------------------------------
                    'preparation of directories where temporay files are contained
                    'copies of material files into tmp working dir
                    Computation___Launch_Analysis___Initialise_Folders(flaggrave)
                    ' The GUI was locked just above, so it is released again before leaving on a
                    ' folder failure.
                    If flaggrave = True Then
                        HR_EBSD___Initialise_GV___Enable_GUI("ABORTEDANALYSIS")
                        Exit Sub
                    End If
                    ' Phase lists are indexed from 1 to Map_NbPhase here.
                    For Ipha As Int32 = 1 To Map_NbPhase
                        'Get the material name (without any [(Loaded)] at the end, delete it eventually
                        Dim material_name As String = TAB_Sol_Material_List_Names(Ipha)
                        Dim trail As String = String___Extrait_Partie_Avant_ou_Apres_un_Caractere(material_name,
                                                                                                  "_", "APRES_CHR",
                                                                                                  "AVEC_CHR",
                                                                                                  "DEPUIS_FIN")
                        ' Keeps Len - 1 - Len(trail) characters, so one character before
                        ' "_(Loaded)" is dropped with it. For example "Si _(Loaded)" (12
                        ' characters) keeps 12 - 1 - 9 = 2 characters, "Si". The copy is read from
                        ' TAB_Sol_Material_List_Filename_with_Ext. This cleaned name only gives
                        ' the name of the copy.
                        If trail = "_(Loaded)" Then material_name = material_name.Substring(0, Len(material_name) - 1 - Len(trail))
                        Dim material_filename As String = Material___Get_Filename_from_Material_Name(material_name, True)
                        'Copy this file to the temporary folder

                        Directory___File_Copy_and_Rename(Path_Folder_Material,
                                                        TAB_Sol_Material_List_Filename_with_Ext(Ipha),
                                                        Path_Folder_HREMtmp,
                                                        material_filename, True)
                    Next

                    'Zips the output file
                    If Directory___Check_if_File_Exist(SavedHREM_Info.fullpath) Then IO.File.Delete(SavedHREM_Info.fullpath)
                    System.IO.Compression.ZipFile.CreateFromDirectory(Path_Folder_HREMtmp, SavedHREM_Info.fullpath)


                    '-----------------------------------------
                    'ASSIGN ELASTOPLASTIC CP VALUES TO THE GLOBAL VARIABLES OF HRDIC
                    '-----------------------------------------
                    'Assigning values to the global variables

                    PARA_PRG_Total_Prct = 0.0
                    ' ReDim to PARA_Tasks_Nb gives PARA_Tasks_Nb + 1 entries.
                    ReDim PARA_PRG_AllTasks_Prct(PARA_Tasks_Nb)
                    PARA_PRG_Avrg_Speed = 0.0F
                    PARA_PRG_UpdateNeeded = True

                    ' Indices run from 0 to TAB_Sol_PC_NbCoresUsed and index 0 is not used. ReDim
                    ' already sets every element to False.
                    ReDim PARA_CoreID_IsRunning(TAB_Sol_PC_NbCoresUsed) 'Starts from 1
                    For Each lactnum As Boolean In PARA_CoreID_IsRunning
                        lactnum = False
                    Next

                    'NOTE: PARA_Tasks_CurrentCoreID(0) is not used
                    PARA_CoreID_Queue.Clear()
                    ' The queue holds core IDs 1 to TAB_Sol_PC_NbCoresUsed, the same numbering
                    ' used to start the tasks below.
                    For Icr = 1 To TAB_Sol_PC_NbCoresUsed
                        PARA_CoreID_Queue.Add(Icr)
                    Next
                    'Erase the previous time in GV (in order to recalculate all times)
                    TAB_Sol_Cmp_Time___ResumeAnalysis = Nothing

                    '----------------------------------
                    'Assign values to the flags that indicates that computation runs
                    '----------------------------------
                    PARA_IsRunning = True
                    PARA_IsAborting = False
                    ' Resets the four timing entries, indices 0 to 3.
                    ReDim TAB_Sol_Cmp_Time(3)

                    TAB_Sol___Update_GUI___Computation()

                    '----------------------------------
                    'Start the threading computation of Elastoplastic CP
                    '----------------------------------
                    System.Threading.Thread.Sleep(500)

                    For Icr_all = 1 To TAB_Sol_PC_NbCoresUsed
                        Computation___Start_New_Task(Icr_all)
                    Next
                    ' Restarted after all tasks are launched, so the measured time excludes the
                    ' half-second pause and the launch loop.
                    PARA_Watch.Restart()

                    'Starts the updating thread.
                    PARA_Thread_Update = New System.Threading.Thread(AddressOf TAB_Sol___Update_GUI___Computation___LiveUpdate)
                    PARA_Thread_Update.Start()

                    'Update of GUI related to computation option (Tab1)
                    TAB_Sol___Update_GUI___Computation()

                End If

            End If
        End If
    End Sub

End Class

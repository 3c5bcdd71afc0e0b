' Sets up the HR_EBSD form's global state for an analysis session, taking a different path for
' each analysis-type string such as "FROM_SCRATCH___" or "RESUME_ANALYSIS". The main routine
' builds folder and file names under mypath, checks for the required runtime DLLs, then creates
' and clears the working folders. Except in the tutorial case, it either reads the grain settings
' from EBSD_Interface and writes them to the analysis file, or reads that file back and pushes the
' settings into the interface. It then copies map and pattern data from lo_EBSD, initialises each
' tab, and reads the control, time, point-list, result and DIC files that the chosen mode needs.
' Any failure sets a message number and jumps to one shared error display, and err ends False only
' when the chosen path completes.
Partial Public Class HR_EBSD
    Inherits System.Windows.Forms.Form


#Region "VARIABLE DECLARATION"

    'Folder and file SYSTEM
    'PARA LAUNCH________________________________________________________
    '___________________________________________________________________

    'from the interface_____________________#interface

    '#otherss
    '___________________________________________________________

    'analysis parameters (grain detection / grain internal reference)

#End Region 'VARIABLE declaration

    ''' <summary>
    ''' err starts True and is cleared only at the end of a completed path, or at once for the
    ''' tutorial, so a caller sees True after any jump to Proc_Failed. DialogInfo supplies the
    ''' archive path that the FROM_PREVIOUS__, DISPLAY_RESULTS, RECOMPUTING_SOL and RE_INDEXING____
    ''' modes extract.
    ''' </summary>
    Private Sub HR_EBSD___Initialise_GV(ByVal analysis_type As String, ByRef err As Boolean, Optional ByVal DialogInfo As MOD_File_and_Directory.OpenDialogInfo = Nothing)
        err = True

        ' Num_Msg picks the text shown by the shared error block at the end, and Num_Msg_File
        ' carries the DLL name for message 16.
        Dim Num_Msg As Int32
        Dim Num_Msg_File As String
        ' The two name parts are joined and lowercased before comparison, so the match below
        ' ignores case.
        Dim loc_username_lowcase As String = StrConv(NomUTILISATEUR + NomUTILISATEUR2, vbLowerCase)

        ' Only a fixed set of user names sets this flag, which later gates the advanced tab's
        ' initialisation and its precomputed maps.
        If (loc_username_lowcase = "pierremorel" Or loc_username_lowcase = "luciebernard" Or loc_username_lowcase = "marc-antoinegirard") Then
            TAB_Adv_Authorized = True
        End If

        'INITIALISATION OF the FOLDER PATH and the GV file names
        Path_Folder_ATEXexe = mypath & "\"
        ' Every working folder sits below the executable folder and ends with a backslash, so file
        ' names are later appended by plain concatenation.
        Path_Folder_Exe = Path_Folder_ATEXexe + "HR_EBSD\"
        Path_Folder_HREMtmp = Path_Folder_ATEXexe + "HR_EBSD\hrem\"
        Path_Folder_PARA = Path_Folder_ATEXexe + "HR_EBSD\para\"
        Path_Folder_PARA_Tasks = Path_Folder_ATEXexe + "HR_EBSD\para\Tasks\"
        Path_Folder_PARA_Merge = Path_Folder_ATEXexe + "HR_EBSD\para\Merge\"
        Path_Folder_Material = Path_Folder_ATEXexe + "phases\"
        Path_Folder_tmp = Path_Folder_Exe + "tmp\"
        Path_Folder_BkgdCorr = Path_Folder_ATEXexe + "HR_EBSD\BkgdCorr\"

        ' Describes the companion computation executable in the HR_EBSD subfolder, split into
        ' extension, file name with and without extension, folder and full path.
        ATEXCCexe_Info.extension_avec_pt = ".exe"
        ATEXCCexe_Info.filename_avec_ext = "TORVATRO_CC.exe"
        ATEXCCexe_Info.filename_sans_ext = "TORVATRO_CC"
        ATEXCCexe_Info.folder = Path_Folder_Exe & "\"
        ATEXCCexe_Info.fullpath = Path_Folder_Exe & "TORVATRO_CC.exe"

        ' These are bare file names, and the code below always joins them with
        ' Path_Folder_HREMtmp, so these session files live in the temp folder.
        Fich_INIconfig = "INI_FILE_TORVATRO_SEMconfig.ini"
        Fich_CTRL = "instructions.hrem"
        Fich_ANAL = "analysis_info.hrem"
        Fich_CALI = "calibration.hrem"
        Fich_BKGD = "background.hrem"
        Fich_RESU = "results.hrem"
        Fich_DICM = "dic_measures.hrem"
        Fich_PNTS = "pointlist.hrem"
        Fich_TIME = "cmp_time.hrem"
        ' The time file is copied to cmp_time_original.hrem when a solution is recomputed.
        Fich_TIME_Recmp = "cmp_time_original.hrem"
        Fich_BkgdCorr = "bkgdcorr.txt"

        Fich_TUTO = "TORVATRO_HR-EBSD_Tutorial.pdf"

        'PARA LAUNCH!!!!___________________________________________________
        Fich_TASK_Prefix = "pointlist_task"
        ' Task files are named prefix, then task number, then extension, so task 3 is
        ' pointlist_task3.txt, which is the form checked when resuming below.
        Fich_TASK_Ext = ".txt"
        ' The per-core result, DIC and progress files keep their name and extension separately.
        Fich_Core_RESU_sans_ext = "RESU_core"
        Fich_Core_RESU_Ext = ".hrem"
        Fich_Core_DICM_sans_ext = "DICM_core"
        Fich_Core_DICM_Ext = ".hrem"
        Fich_Core_PRG_sans_ext = "prg_core"
        Fich_Core_PRG_Ext = ".txt"


        'GET DATA FROM THE SOFTWARE_____________________
        KIKU_CodeID = lo_EBSD.lecodefichier


        'CHECK THAT NECESSARY DLL ARE PRESENT
        Fich_DLL_List = New String() {"libifcoremd.dll", "libifportmd.dll", "libmmd.dll", "svml_dispmd.dll", "msvcr100.dll"}
        ' The loop stops at the first missing DLL in the list and records its name for message 16.
        ' This check runs for every analysis type, including the tutorial.
        For Each loc_name_dll As String In Fich_DLL_List
            Num_Msg_File = loc_name_dll
            If Not (My.Computer.FileSystem.FileExists(Path_Folder_ATEXexe & loc_name_dll)) Then
                err = True
                Num_Msg = 16
                GoTo Proc_Failed
            End If
        Next

        ' The tutorial needs only the paths and the DLL check above, so it skips folder work, file
        ' reading and tab setup and succeeds here.
        Select Case analysis_type
            Case "OPEN_TUTORIAL__"
                'In that case, this condition does not have to be verified
                err = False

            Case Else
                'In that case, this condition have to be verified
                If Not (My.Computer.FileSystem.FileExists(Path_Folder_HREMtmp)) Then
                    System.IO.Directory.CreateDirectory(Path_Folder_HREMtmp)
                End If
                If Not (My.Computer.FileSystem.FileExists(Path_Folder_PARA)) Then
                    System.IO.Directory.CreateDirectory(Path_Folder_PARA)
                End If
                If Not (My.Computer.FileSystem.FileExists(Path_Folder_BkgdCorr)) Then
                    System.IO.Directory.CreateDirectory(Path_Folder_BkgdCorr)
                End If
                If Not (My.Computer.FileSystem.FileExists(Path_Folder_tmp)) Then
                    System.IO.Directory.CreateDirectory(Path_Folder_tmp)
                End If

                ' New and reloaded sessions empty the temp, PARA and background-correction
                ' folders. Resuming keeps the temp and PARA folders, whose point-list and task
                ' files are read later, and clears only background correction.
                Select Case analysis_type
                    Case "FROM_SCRATCH___"
                        Call MOD_File_and_Directory.Directory___Clear_Folder_including_Child(Path_Folder_HREMtmp, err)
                        If err Then
                            Num_Msg = 1
                            GoTo Proc_Failed
                        End If
                        Call MOD_File_and_Directory.Directory___Clear_Folder_including_Child(Path_Folder_PARA, err)
                        If err Then
                            Num_Msg = 2
                            GoTo Proc_Failed
                        End If
                        Call MOD_File_and_Directory.Directory___Clear_Folder_including_Child(Path_Folder_BkgdCorr, err)
                        If err Then
                            Num_Msg = 2
                            GoTo Proc_Failed
                        End If

                    Case "FROM_PREVIOUS__", "DISPLAY_RESULTS", "RECOMPUTING_SOL", "RE_INDEXING____"
                        Call MOD_File_and_Directory.Directory___Clear_Folder_including_Child(Path_Folder_HREMtmp, err)
                        If err Then
                            Num_Msg = 1
                            GoTo Proc_Failed
                        End If
                        Call MOD_File_and_Directory.Directory___Clear_Folder_including_Child(Path_Folder_PARA, err)
                        If err Then
                            Num_Msg = 2
                            GoTo Proc_Failed
                        End If
                        Call MOD_File_and_Directory.Directory___Clear_Folder_including_Child(Path_Folder_BkgdCorr, err)
                        If err Then
                            Num_Msg = 2
                            GoTo Proc_Failed
                        End If
                        ' The chosen archive is unpacked into the freshly emptied temp folder. The
                        ' analysis, control, time, result and DIC files read further down come
                        ' from it.
                        Call System.IO.Compression.ZipFile.ExtractToDirectory(DialogInfo.fullpath, Path_Folder_HREMtmp)

                    Case "RESUME_ANALYSIS"
                        Call MOD_File_and_Directory.Directory___Clear_Folder_including_Child(Path_Folder_BkgdCorr, err)
                        If err Then
                            Num_Msg = 2
                            GoTo Proc_Failed
                        End If
                End Select

                'Execute checks on pattern ckecks
                Dim loc_filePATHS_FFT As String() = IO.Directory.GetFiles(Path_Folder_Material, "*" + Ext_MTRX)
                Dim loc_endMsg As String = "_(Loaded)"
                Dim loc_endMsg_lenght As Int32 = Len(loc_endMsg)
                Dim loc_len_ext As Int32 = Len(Ext_MTRX)
                'Check for every elasticity file, if they exist already.
                For Each FilePath As String In loc_filePATHS_FFT
                    Dim fileName As String = IO.Path.GetFileNameWithoutExtension(FilePath)
                    ' The 9-character suffix "_(Loaded)" is compared at the position just before
                    ' the extension. For a 4-character extension, these are the 9 characters
                    ' starting 13 from the end of the path.
                    If FilePath.Substring(Len(FilePath) - loc_endMsg_lenght - loc_len_ext, loc_endMsg_lenght) = loc_endMsg Then
                        Call IO.File.Delete(FilePath)
                    End If
                Next

                ' A new analysis takes its settings from the interface and saves them to the
                ' analysis file. Every other mode must find that file, load it and write its
                ' values back into the interface, and fails with message 4 when the file is
                ' absent.
                Select Case analysis_type
                    Case "FROM_SCRATCH___"
                        'TAB_Tuto
                        Call HR_EBSD___Initialise_GV___Read_EBSD_Interface()
                        Call Me.HR_EBSD___Write_ANAL(Path_Folder_HREMtmp & Fich_ANAL)
                    Case Else
                        If MOD_File_and_Directory.Directory___Check_if_File_Exist(Path_Folder_HREMtmp & Fich_ANAL) Then
                            Call Me.HR_EBSD___Read_ANAL(Path_Folder_HREMtmp & Fich_ANAL, err)
                            If err Then
                                Num_Msg = 3
                                GoTo Proc_Failed
                            End If
                            'TAB_Tuto
                            Call HR_EBSD___Initialise_GV___Set_EBSD_Interface

                        Else
                            err = True
                            Num_Msg = 4
                            GoTo Proc_Failed
                        End If
                End Select


                'INITIALISATION OF MAP_DETECT_GV________________________#Interface
                Map_NbpixX = lo_EBSD.NbpixX
                Map_NbpixY = lo_EBSD.NbpixY
                Map_StepX = lo_EBSD.stepX
                Map_StepY = lo_EBSD.stepY

                'INITIALISATION OF MAP_DETECT_GV_________________________#Detection_maps_GV
                Call HR_EBSD___Initialise_GV___DetectGrain()

                'SETING CURRENT MAP
                CurrentMap = map_GRAIN

                'GET DATA FROM THE SOFTWARE_____________________
                Kiku_W = lo_EBSD.KIKU_largeur
                Kiku_H = lo_EBSD.KIKU_hauteur
                Kiku_PixOct = lo_EBSD.KIKU_pixoct

                'intitialisation du tableau de pt to plot()___#VARinit
                ReDim Kiku_ID(Map_NbpixX * Map_NbpixY - 1)

                ' Kiku_ID holds one entry per map pixel in a flat array, so a 100 by 50 map gives
                ' indices 0 to 4999.
                For i = 0 To Map_NbpixX * Map_NbpixY - 1
                    Kiku_ID(i) = lo_EBSD.KIKU_coormap(i)
                Next

                ' Kiku_LePix ends on the first flat index whose Kiku_ID is non-zero; if the first
                ' two entries are 0, it ends at 2.
                Kiku_LePix = 0
                While Kiku_ID(Kiku_LePix) = 0
                    Kiku_LePix += 1
                End While

                'calcul automatique des HAIR CROSS params______________#kiku
                CrossKiku_CrossParam = MOD_Graphics.Graphics___Cross_EstiParam_fct_ImgSize(Kiku_W, Kiku_H, 0.04, False)
                'définir les params du TEXTE crosses____________________#kiku
                CrossKiku_TexteParam.decalageX = CrossKiku_CrossParam.sizeL / 2
                ' The text offsets and font size are half the cross size, which was estimated
                ' above from the pattern width and height with a 0.04 factor. A size of 20 gives
                ' offsets of 10 and a 10-point bold font.
                CrossKiku_TexteParam.decalageY = CrossKiku_CrossParam.sizeL / 2
                CrossKiku_TexteParam.font = New Font("Arial", CrossKiku_CrossParam.sizeL / 2, FontStyle.Bold)

                'ENABLE/DISABLE GUI_____________________________________#Interface
                Call HR_EBSD___Initialise_GV___Enable_GUI(analysis_type)

                'ACTIVE_TAB_____________________________________________#Tabs
                Call Me.TAB_Home___Initialise_GV
                ' The tabs are set up after the map, pattern and analysis settings above are in
                ' place. In this routine, only the solver tab's initialisation reports a failure.
                Call Me.TAB_Config___Initialise_GV

                '___#Tabs
                Call TAB_Pattern___Initialise_GV()

                '___#Tabs
                Call Me.TAB_DIC___Initialise_GV()

                '___#Tabs
                Call Me.TAB_Map___Initialise_GV()

                '___#Tabs
                err = True
                ' err is preset to True, so the call has to clear it itself. A failure leaves
                ' Num_Msg at 0, which the message block shows through Case Else as the generic
                ' "Error encountered."
                Call TAB_Sol___Initialise_GV(err)
                If err = True Then
                    Num_Msg = 0
                    GoTo Proc_Failed
                End If

                '___#Tabs
                Call TAB_Res___Initialise_GV()

                '___#Tabs
                Call TAB_Exp___Initialise_GV()

                If TAB_Adv_Authorized Then
                    '___#Tabs
                    Call TAB_Adv___Initialise_GV()
                End If


                ' Every mode except a new analysis needs the control file from the extracted or
                ' kept temp folder, and it is read with analysis_type passed along. A missing file
                ' gives message 6 and a failed read gives message 5.
                Select Case analysis_type
                    Case "FROM_SCRATCH___"
                    Case "FROM_PREVIOUS__", "DISPLAY_RESULTS", "RECOMPUTING_SOL", "RESUME_ANALYSIS", "RE_INDEXING____"
                        If Directory___Check_if_File_Exist(Path_Folder_HREMtmp & Fich_CTRL) Then
                            Call HR_EBSD___Read_CTRL(Path_Folder_HREMtmp & Fich_CTRL, err, analysis_type)
                            If err Then
                                Num_Msg = 5
                                GoTo Proc_Failed
                            End If
                        Else
                            err = True
                            Num_Msg = 6
                            GoTo Proc_Failed
                        End If
                End Select

                'INITIALISE the TIME params part on top of this part
                If analysis_type = "DISPLAY_RESULTS" Or analysis_type = "RESUME_ANALYSIS" Or analysis_type = "RE_INDEXING____" Then
                    ' Display, resume and re-indexing read the stored computation time into
                    ' TAB_Sol_Cmp_Time. Resume also assigns it to
                    ' TAB_Sol_Cmp_Time___ResumeAnalysis, and a missing file gives message 8.
                    If Directory___Check_if_File_Exist(Path_Folder_HREMtmp & Fich_TIME) Then
                        Call Me.HR_EBSD___Read_TIME(Path_Folder_HREMtmp & Fich_TIME, err, TAB_Sol_Cmp_Time)
                        If err Then
                            Num_Msg = 7
                            GoTo Proc_Failed
                        End If

                        If analysis_type = "RESUME_ANALYSIS" Then
                            TAB_Sol_Cmp_Time___ResumeAnalysis = TAB_Sol_Cmp_Time
                        End If
                    Else
                        err = True
                        Num_Msg = 8
                        GoTo Proc_Failed
                    End If
                End If


                'INITIALISE the residual tasks
                If analysis_type = "RESUME_ANALYSIS" Then
                    ' Resuming reads the point count and task count from the point-list header,
                    ' then collects those task numbers from 1 to PARA_Tasks_Nb whose task file
                    ' still exists. With 4 tasks and only pointlist_task2.txt and
                    ' pointlist_task4.txt left, it adds 2 and 4.
                    If Directory___Check_if_File_Exist(Path_Folder_HREMtmp & Fich_PNTS) Then
                        Call Me.HR_EBSD___Read_PNTS_Header(Path_Folder_HREMtmp & Fich_PNTS, err, PARA_NbPts_To_Analyze, PARA_Tasks_Nb)
                        If err Then
                            Num_Msg = 9
                            GoTo Proc_Failed
                        End If
                    Else
                        err = True
                        Num_Msg = 10
                        GoTo Proc_Failed
                    End If

                    For loc_ii = 1 To PARA_Tasks_Nb
                        If Directory___Check_if_File_Exist(Path_Folder_PARA_Tasks + Fich_TASK_Prefix + loc_ii.ToString + Fich_TASK_Ext) Then
                            PARA_Tasks_List.Add(loc_ii)
                        End If
                    Next

                    ' Progress is updated only after the remaining tasks are listed, and a failure
                    ' reports message 13.
                    Call Computation___Update_Progress_GV(err)
                    If err = True Then
                        Num_Msg = 13
                        GoTo Proc_Failed
                    End If

                End If

                '#lecture image
                If Not (analysis_type = "FROM_SCRATCH___") Then
                    ' Together, the nested tests leave only DISPLAY_RESULTS, RESUME_ANALYSIS and
                    ' RE_INDEXING____, the same modes the inner test names.
                    If Not (analysis_type = "FROM_PREVIOUS__") Then
                        If Not (analysis_type = "RECOMPUTING_SOL") Then
                            'intitialisation du tableau de pt to plot()
                            If analysis_type = "DISPLAY_RESULTS" Or analysis_type = "RESUME_ANALYSIS" Or analysis_type = "RE_INDEXING____" Then
                                ' Pix_BelongToAnalysis has one entry per pixel, indexed by x then
                                ' y, and is filled by the point-selection routine. The index and
                                ' coordinate lists it also fills are local and unused afterwards.
                                ReDim Pix_BelongToAnalysis(Map_NbpixX - 1, Map_NbpixY - 1)

                                'set the list of points to analyze based on the selected values from user(tableView)
                                Dim loc_indice_pt As List(Of Int32) = New List(Of Int32)
                                Dim loc_coord_pt As List(Of List(Of System.Drawing.Point)) = New List(Of List(Of System.Drawing.Point))
                                Call Computation___Lauch_Analysis___Set_List_of_Pts_to_Analyze(Pix_BelongToAnalysis, loc_indice_pt, loc_coord_pt)
                            End If
                        End If
                    End If
                End If

                '#ficRESU#ficDICM
                Select Case analysis_type
                    ' New and resumed analyses do no result-file handling here.
                    Case "FROM_SCRATCH___", "RESUME_ANALYSIS"

                    ' Starting from a previous solution deletes any extracted result, DIC and time
                    ' files, so the new run starts without them.
                    Case "FROM_PREVIOUS__"
                        'si on commence une analysis à partir d'une solution précédente
                        '--> démarrer un nouveau fichiers, DETRUIRE TOUT FICHIERS RESU DICM TIME
                        If Directory___Check_if_File_Exist(Path_Folder_HREMtmp & Fich_RESU) Then
                            Call IO.File.Delete(Path_Folder_HREMtmp & Fich_RESU)
                        End If
                        If Directory___Check_if_File_Exist(Path_Folder_HREMtmp & Fich_DICM) Then
                            Call IO.File.Delete(Path_Folder_HREMtmp & Fich_DICM)
                        End If
                        If Directory___Check_if_File_Exist(Path_Folder_HREMtmp & Fich_TIME) Then
                            Call IO.File.Delete(Path_Folder_HREMtmp & Fich_TIME)
                        End If
                        If Directory___Check_if_File_Exist(Path_Folder_HREMtmp & Fich_TIME) Then
                            Call IO.File.Delete(Path_Folder_HREMtmp & Fich_TIME)
                        End If

                    ' Recomputing needs the DIC file (message 15 if absent) but deletes the result
                    ' file. The time file is first copied to the original-time name and then
                    ' deleted, and a missing time file fails with message 8.
                    Case "RECOMPUTING_SOL"
                        'Check file existence!!
                        If Not Directory___Check_if_File_Exist(Path_Folder_HREMtmp & Fich_DICM) Then
                            err = True
                            Num_Msg = 15
                            GoTo Proc_Failed
                        End If
                        If Directory___Check_if_File_Exist(Path_Folder_HREMtmp & Fich_RESU) Then
                            Call IO.File.Delete(Path_Folder_HREMtmp & Fich_RESU)
                        End If
                        'keep a copy of the original computation time
                        If Directory___Check_if_File_Exist(Path_Folder_HREMtmp & Fich_TIME) Then
                            Call MOD_File_and_Directory.Directory___File_Copy_and_Rename(Path_Folder_HREMtmp, Fich_TIME, Path_Folder_HREMtmp, Fich_TIME_Recmp, True)
                            Call IO.File.Delete(Path_Folder_HREMtmp & Fich_TIME)
                        Else
                            err = True
                            Num_Msg = 8
                            GoTo Proc_Failed
                        End If

                    ' Display and re-indexing must load both the result and DIC files, with
                    ' messages 14 and 15 for missing files and 11 and 12 for failed reads. The
                    ' result maps are then precomputed, and the advanced maps too when authorised.
                    Case "DISPLAY_RESULTS", "RE_INDEXING____"
                        'Check file existence!!
                        If Directory___Check_if_File_Exist(Path_Folder_HREMtmp & Fich_RESU) Then
                            'Read file
                            Call Me.HR_EBSD___Read_RESU(Path_Folder_HREMtmp & Fich_RESU, err)
                            If err Then
                                Num_Msg = 11
                                GoTo Proc_Failed
                            End If
                        Else
                            err = True
                            Num_Msg = 14
                            GoTo Proc_Failed
                        End If

                        'Check file existence!!
                        If Directory___Check_if_File_Exist(Path_Folder_HREMtmp & Fich_DICM) Then
                            'Read file
                            Call Me.HR_EBSD___Read_DICM(Path_Folder_HREMtmp & Fich_DICM, err)
                            If err Then
                                Num_Msg = 12
                                GoTo Proc_Failed
                            End If
                        Else
                            err = True
                            Num_Msg = 15
                            GoTo Proc_Failed
                        End If

                        '#resuest#Map$
                        Call Me.TAB_Res___precmp_All_Maps()

                        If TAB_Adv_Authorized Then
                            '#resur#Map$
                            Call Me.TAB_Adv___precmp_All_Maps()
                        End If

                End Select

                ' This is reached only when the chosen mode has passed every step above without a
                ' jump.
                err = False

' Failures arrive here with err True and Num_Msg set, skipping all remaining steps.
Proc_Failed:
        End Select

        ' The message depends only on Num_Msg. Codes 3, 5, 7, 9, 11 and 12 share one wording that
        ' includes the number, so a failed control-file read shows "ERROR: Code = 5. …".
        If err = True Then
            Select Case Num_Msg
                Case 1
                    Call MOD_Interface.MsgBox___Fail_OK("ERROR: unable to clear HREM temp folder.")
                Case 2
                    Call MOD_Interface.MsgBox___Fail_OK("ERROR: unable to clear PARA folder, make sure no TORVATRO_CC_Core_i.exe is running.")
                Case 3
                    Call MOD_Interface.MsgBox___Fail_OK("ERROR: Code = " + Num_Msg.ToString + ". It seems the computation has not been performed.")
                Case 4
                    Call MOD_Interface.MsgBox___Fail_OK("ERROR: analysis file not found in the .hrem.torvatro.")
                Case 5
                    Call MOD_Interface.MsgBox___Fail_OK("ERROR: Code = " + Num_Msg.ToString + ". It seems the computation has not been performed.")
                Case 6
                    Call MOD_Interface.MsgBox___Fail_OK("CONTROL FILE: file missing.")
                Case 7
                    Call MOD_Interface.MsgBox___Fail_OK("ERROR: Code = " + Num_Msg.ToString + ". It seems the computation has not been performed.")
                Case 8
                    Call MOD_Interface.MsgBox___Fail_OK("TIME FILE: file missing.")
                Case 9
                    Call MOD_Interface.MsgBox___Fail_OK("ERROR: Code = " + Num_Msg.ToString + ". It seems the computation has not been performed.")
                Case 10
                    Call MOD_Interface.MsgBox___Fail_OK("POINTLIST FILE: file missing. It seems the computation has not been performed.")
                Case 11
                    Call MOD_Interface.MsgBox___Fail_OK("ERROR: Code = " + Num_Msg.ToString + ". It seems the computation has not been performed.")
                Case 12
                    Call MOD_Interface.MsgBox___Fail_OK("ERROR: Code = " + Num_Msg.ToString + ". It seems the computation has not been performed.")
                Case 13
                    Call MOD_Interface.MsgBox___Fail_OK("Resume analysis: Unable to read the progress files.")
                Case 14
                    Call MOD_Interface.MsgBox___Fail_OK("RESU FILE: file missing. It seems the computation has not been performed.")
                Case 15
                    Call MOD_Interface.MsgBox___Fail_OK("DICM FILE: file missing. It seems the computation has not been performed.")
                Case 16
                    ' Num_Msg_File holds the first DLL from the list found missing.
                    Call MOD_Interface.MsgBox___Fail_OK("Missing DLL: """ & Num_Msg_File & """. Please, do not download it on your own but contact support.")
                Case Else
                    Call MOD_Interface.MsgBox___Fail_OK("Error encountered.")
            End Select
        End If

    End Sub

    ''' <summary>
    ''' Copies the grain-detection and grain-reference settings from EBSD_Interface into the ANAL_
    ''' fields, storing each check box as 0 or 1. HR_EBSD___Initialise_GV___Set_EBSD_Interface does
    ''' the reverse from the loaded analysis file.
    ''' </summary>
    Private Sub HR_EBSD___Initialise_GV___Read_EBSD_Interface()
        ANAL_GrDet___TolAngle = EBSD_Interface.NUD_minAngleGrain.Value
        ANAL_GrDet___NghbrDet = 0
        If EBSD_Interface.CBFisrtNeig.Checked Then
            ANAL_GrDet___NghbrDet = 1
        End If
        ANAL_GrDet___NghbrPix = EBSD_Interface.ComboBoxnbnbg.SelectedItem
        ANAL_GrDet___ExcluPix = EBSD_Interface.NUD_Exclude.Value
        ANAL_GrDet___BandCont = 0
        If EBSD_Interface.CB_Grain_from_BC.Checked Then
            ANAL_GrDet___BandCont = 1
        End If
        ANAL_GrInt___From_Ref = 0
        If EBSD_Interface.CB_Grav.Checked Then
            ANAL_GrInt___From_Ref = 1
        End If
        ANAL_GrInt___RefMethI = EBSD_Interface.CB_Reference_Grain_Int.SelectedIndex
        ' Both the index and the text of the reference method are stored, but only the index is
        ' put back into the interface.
        ANAL_GrInt___RefMethS = EBSD_Interface.CB_Reference_Grain_Int.SelectedItem.ToString
        ANAL_GrInt___From_GOS = 0
        If EBSD_Interface.CB_Average.Checked Then
            ANAL_GrInt___From_GOS = 1
        End If
        ANAL_GrInt___From_Gsd = 0
        If EBSD_Interface.CB_GOSoverD.Checked Then
            ANAL_GrInt___From_Gsd = 1
        End If
        ANAL_GrInt___From_Ori = 0
        If EBSD_Interface.CB_custom.Checked Then
            ANAL_GrInt___From_Ori = 1
        End If
        ' TB_cust_f1 goes to Eul1, TB_cust_f0 to Eul2 and TB_cust_f2 to Eul3, and the set routine
        ' uses the same pairing in reverse.
        ANAL_GrInt___Ori_Eul1 = EBSD_Interface.TB_cust_f1.Text
        ANAL_GrInt___Ori_Eul2 = EBSD_Interface.TB_cust_f0.Text
        ANAL_GrInt___Ori_Eul3 = EBSD_Interface.TB_cust_f2.Text
    End Sub

    ''' <summary>
    ''' Writes the ANAL_ fields back into EBSD_Interface. Each flag sets its check box only for 0 or
    ''' 1; any other value leaves the box as it was.
    ''' </summary>
    Private Sub HR_EBSD___Initialise_GV___Set_EBSD_Interface()
        EBSD_Interface.NUD_minAngleGrain.Value = ANAL_GrDet___TolAngle
        Select Case ANAL_GrDet___NghbrDet
            Case 0
                EBSD_Interface.CBFisrtNeig.Checked = False
            Case 1
                EBSD_Interface.CBFisrtNeig.Checked = True
        End Select
        EBSD_Interface.ComboBoxnbnbg.SelectedItem = ANAL_GrDet___NghbrPix
        EBSD_Interface.NUD_Exclude.Value = ANAL_GrDet___ExcluPix
        Select Case ANAL_GrDet___BandCont
            Case 0
                EBSD_Interface.CB_Grain_from_BC.Checked = False
            Case 1
                EBSD_Interface.CB_Grain_from_BC.Checked = True
        End Select
        Select Case ANAL_GrInt___From_Ref
            Case 0
                EBSD_Interface.CB_Grav.Checked = False
            Case 1
                EBSD_Interface.CB_Grav.Checked = True
        End Select
        ' The reference method is selected by its stored index; the stored text is not used here.
        EBSD_Interface.CB_Reference_Grain_Int.SelectedIndex = ANAL_GrInt___RefMethI
        Select Case ANAL_GrInt___From_GOS
            Case 0
                EBSD_Interface.CB_Average.Checked = False
            Case 1
                EBSD_Interface.CB_Average.Checked = True
        End Select
        Select Case ANAL_GrInt___From_Gsd
            Case 0
                EBSD_Interface.CB_GOSoverD.Checked = False
            Case 1
                EBSD_Interface.CB_GOSoverD.Checked = True
        End Select
        Select Case ANAL_GrInt___From_Ori
            Case 0
                EBSD_Interface.CB_custom.Checked = False
            Case 1
                EBSD_Interface.CB_custom.Checked = True
        End Select
        EBSD_Interface.TB_cust_f1.Text = ANAL_GrInt___Ori_Eul1
        EBSD_Interface.TB_cust_f0.Text = ANAL_GrInt___Ori_Eul2
        EBSD_Interface.TB_cust_f2.Text = ANAL_GrInt___Ori_Eul3
    End Sub

End Class

' Hands queued computation tasks to numbered worker slots and starts one external executable per
' slot. Computation___Start_New_Task takes the next task number from PARA_Tasks_List, moves that
' task's file into the slot's own folder under a fixed name, and calls
' Computation___Launch_Core_EXE with the slot's copy of the executable. The launcher attaches the
' slot's own Exited handler, flags the slot in PARA_CoreID_IsRunning and starts the process. When
' the task list is empty, no slot is flagged running and at most one slot id remains in
' PARA_CoreID_Queue, Computation___Ends_Analysis is started on a new thread.
Imports System.IO

Partial Public Class HR_EBSD
    Inherits System.Windows.Forms.Form


    ' Brancher le process

    Private Sub Computation___Start_New_Task(ByVal core_id As Integer)

        Dim folder_dest As String, fichier_dest As String, new_folder_dest As String, new_folder_source As String, new_fichier_source As String
        Dim exe_fullpath As String, exe_filename As String

        ' Tasks are handed out first-in first-out: index 0 is read and then removed, so each task
        ' number goes to one slot only.
        If PARA_Tasks_List.Count >= 1 Then

            Dim TaskNumber As Integer = PARA_Tasks_List(0)
            PARA_Tasks_List.RemoveAt(0)

            folder_dest = Path_Folder_PARA_Tasks
            ' Paths are built by plain concatenation, so Path_Folder_PARA_Tasks must already end
            ' with a separator. For example, task 7 gives Path_Folder_PARA_Tasks &
            ' Fich_TASK_Prefix & "7" & Fich_TASK_Ext.
            fichier_dest = Fich_TASK_Prefix & TaskNumber.ToString & Fich_TASK_Ext

            ' If the task file is missing, the task number has already been removed from the list,
            ' no process starts, and core_id stays in PARA_CoreID_Queue.
            If MOD_File_and_Directory.Directory___Check_if_File_Exist(folder_dest & fichier_dest) = True Then ' Vérifie si le fichier existe dans le folder destination

                ' Each slot has its own folder, such as Path_Folder_PARA & "Core_3\" for core_id
                ' 3, so slots running at the same time never share a task file.
                new_folder_dest = Path_Folder_PARA & "Core_" & core_id.ToString & "\" ' Renomme et constitue le nouveau folder de sauvegarde dans le chemin d'accès vers le programme
                new_folder_source = folder_dest
                new_fichier_source = fichier_dest

                ' The copy is renamed to Fich_TASK_Prefix & Fich_TASK_Ext, with the task number
                ' dropped, so the slot always finds its input under the same name.
                MOD_File_and_Directory.Directory___File_Copy_and_Rename(new_folder_source, new_fichier_source, new_folder_dest, Fich_TASK_Prefix & Fich_TASK_Ext, True) ' Copy / Paste avec suppression de l'ancien fichier
                ' After this delete, the task file exists only in the slot folder.
                File.Delete(new_folder_source & new_fichier_source) ' Suppression du fichier dans le folder source

                ' The progress entry is indexed by task number, not by slot, so it is set to 0.1
                ' as soon as the task is dispatched.
                PARA_PRG_AllTasks_Prct(TaskNumber) = 0.1 ' Affiche le pourcentage d'avancement dans la liste des TASK.
                ' Each slot runs its own renamed executable, for example filename_sans_ext &
                ' "_Core_3" & extension_avec_pt, taken from the slot folder.
                exe_filename = ATEXCCexe_Info.filename_sans_ext & "_Core_" & core_id.ToString & ATEXCCexe_Info.extension_avec_pt
                exe_fullpath = new_folder_dest & exe_filename
                Computation___Launch_Core_EXE(core_id, exe_fullpath)
                ' The slot id leaves the queue only after the launch call has returned.
                PARA_CoreID_Queue.Remove(core_id) ' Supprime le Core_ID ID dans la file d'attente;
            End If

        Else ' Test la file d'attente est vide. Alors le programme est fini et se termine

            ' Despite its name, this flag becomes True when at least one slot from 1 to
            ' TAB_Sol_PC_NbCoresUsed is still marked running, so slot ids are 1-based here.
            Dim CoresAreAllFinished As Boolean = False
            For i As Integer = 1 To TAB_Sol_PC_NbCoresUsed
                If PARA_CoreID_IsRunning(i) = True Then CoresAreAllFinished = True
            Next

            ' While any slot is still running, this slot is dropped from the queue and the end
            ' step is not started.
            If CoresAreAllFinished = True Then
                ' Il reste un process en cours
                PARA_CoreID_Queue.Remove(core_id)
                Exit Sub
            End If

            ' With more than one id left in the queue, this caller removes itself and returns.
            ' Only the last remaining id reaches the end step, and that id is not removed.
            If PARA_CoreID_Queue.Count > 1 Then
                ' Il y a plusieurs Core_id
                PARA_CoreID_Queue.Remove(core_id)
                Exit Sub
            End If

            ' The end step runs on a new single-threaded-apartment thread, so this method returns
            ' without waiting for it.
            Dim Calcul_est_fini As New Threading.Thread(AddressOf Computation___Ends_Analysis)
            Calcul_est_fini.SetApartmentState(Threading.ApartmentState.STA)
            Calcul_est_fini.Start()

        End If

    End Sub

    ''' <summary>
    ''' Starts the executable at exe_fullpath for one slot and marks that slot as running. The
    ''' Exited handler is chosen by core_ID, so only ids 1 to 64 receive a handler.
    ''' </summary>
    Private Sub Computation___Launch_Core_EXE(ByVal core_ID As Integer, exe_fullpath As String)

        Dim New_Process As New Process()
        New_Process.StartInfo.FileName = exe_fullpath

        ' Détermine si la console doit tourner en tache de fond ou bien elle se lance en mode visuel

        If TAB_Adv_Cmp_HideConsole = True Then

            ' CreateNoWindow together with the Hidden style keeps the console from appearing at
            ' all.
            New_Process.StartInfo.WindowStyle = ProcessWindowStyle.Hidden
            New_Process.StartInfo.CreateNoWindow = True

        Else
            ' If the console is not hidden, it still opens minimized rather than in the
            ' foreground.
            New_Process.StartInfo.WindowStyle = ProcessWindowStyle.Minimized
        End If

        ' The Process class raises Exited only when EnableRaisingEvents is True, so the handler
        ' attached below depends on this line.
        New_Process.EnableRaisingEvents = True

        ' Each slot id maps to its own handler. An id outside 1 to 64 matches no case, and its
        ' process starts with no exit handler.
        Select Case core_ID
            Case 1 : AddHandler New_Process.Exited, AddressOf TORVATRO_CC_Core_01_ProcessExited
            Case 2 : AddHandler New_Process.Exited, AddressOf TORVATRO_CC_Core_02_ProcessExited
            Case 3 : AddHandler New_Process.Exited, AddressOf TORVATRO_CC_Core_03_ProcessExited
            Case 4 : AddHandler New_Process.Exited, AddressOf TORVATRO_CC_Core_04_ProcessExited
            Case 5 : AddHandler New_Process.Exited, AddressOf TORVATRO_CC_Core_05_ProcessExited
            Case 6 : AddHandler New_Process.Exited, AddressOf TORVATRO_CC_Core_06_ProcessExited
            Case 7 : AddHandler New_Process.Exited, AddressOf TORVATRO_CC_Core_07_ProcessExited
            Case 8 : AddHandler New_Process.Exited, AddressOf TORVATRO_CC_Core_08_ProcessExited
            Case 9 : AddHandler New_Process.Exited, AddressOf TORVATRO_CC_Core_09_ProcessExited
            Case 10 : AddHandler New_Process.Exited, AddressOf TORVATRO_CC_Core_10_ProcessExited
            Case 11 : AddHandler New_Process.Exited, AddressOf TORVATRO_CC_Core_11_ProcessExited
            Case 12 : AddHandler New_Process.Exited, AddressOf TORVATRO_CC_Core_12_ProcessExited
            Case 13 : AddHandler New_Process.Exited, AddressOf TORVATRO_CC_Core_13_ProcessExited
            Case 14 : AddHandler New_Process.Exited, AddressOf TORVATRO_CC_Core_14_ProcessExited
            Case 15 : AddHandler New_Process.Exited, AddressOf TORVATRO_CC_Core_15_ProcessExited
            Case 16 : AddHandler New_Process.Exited, AddressOf TORVATRO_CC_Core_16_ProcessExited
            Case 17 : AddHandler New_Process.Exited, AddressOf TORVATRO_CC_Core_17_ProcessExited
            Case 18 : AddHandler New_Process.Exited, AddressOf TORVATRO_CC_Core_18_ProcessExited
            Case 19 : AddHandler New_Process.Exited, AddressOf TORVATRO_CC_Core_19_ProcessExited
            Case 20 : AddHandler New_Process.Exited, AddressOf TORVATRO_CC_Core_20_ProcessExited
            Case 21 : AddHandler New_Process.Exited, AddressOf TORVATRO_CC_Core_21_ProcessExited
            Case 22 : AddHandler New_Process.Exited, AddressOf TORVATRO_CC_Core_22_ProcessExited
            Case 23 : AddHandler New_Process.Exited, AddressOf TORVATRO_CC_Core_23_ProcessExited
            Case 24 : AddHandler New_Process.Exited, AddressOf TORVATRO_CC_Core_24_ProcessExited
            Case 25 : AddHandler New_Process.Exited, AddressOf TORVATRO_CC_Core_25_ProcessExited
            Case 26 : AddHandler New_Process.Exited, AddressOf TORVATRO_CC_Core_26_ProcessExited
            Case 27 : AddHandler New_Process.Exited, AddressOf TORVATRO_CC_Core_27_ProcessExited
            Case 28 : AddHandler New_Process.Exited, AddressOf TORVATRO_CC_Core_28_ProcessExited
            Case 29 : AddHandler New_Process.Exited, AddressOf TORVATRO_CC_Core_29_ProcessExited
            Case 30 : AddHandler New_Process.Exited, AddressOf TORVATRO_CC_Core_30_ProcessExited
            Case 31 : AddHandler New_Process.Exited, AddressOf TORVATRO_CC_Core_31_ProcessExited
            Case 32 : AddHandler New_Process.Exited, AddressOf TORVATRO_CC_Core_32_ProcessExited
            Case 33 : AddHandler New_Process.Exited, AddressOf TORVATRO_CC_Core_33_ProcessExited
            Case 34 : AddHandler New_Process.Exited, AddressOf TORVATRO_CC_Core_34_ProcessExited
            Case 35 : AddHandler New_Process.Exited, AddressOf TORVATRO_CC_Core_35_ProcessExited
            Case 36 : AddHandler New_Process.Exited, AddressOf TORVATRO_CC_Core_36_ProcessExited
            Case 37 : AddHandler New_Process.Exited, AddressOf TORVATRO_CC_Core_37_ProcessExited
            Case 38 : AddHandler New_Process.Exited, AddressOf TORVATRO_CC_Core_38_ProcessExited
            Case 39 : AddHandler New_Process.Exited, AddressOf TORVATRO_CC_Core_39_ProcessExited
            Case 40 : AddHandler New_Process.Exited, AddressOf TORVATRO_CC_Core_40_ProcessExited
            Case 41 : AddHandler New_Process.Exited, AddressOf TORVATRO_CC_Core_41_ProcessExited
            Case 42 : AddHandler New_Process.Exited, AddressOf TORVATRO_CC_Core_42_ProcessExited
            Case 43 : AddHandler New_Process.Exited, AddressOf TORVATRO_CC_Core_43_ProcessExited
            Case 44 : AddHandler New_Process.Exited, AddressOf TORVATRO_CC_Core_44_ProcessExited
            Case 45 : AddHandler New_Process.Exited, AddressOf TORVATRO_CC_Core_45_ProcessExited
            Case 46 : AddHandler New_Process.Exited, AddressOf TORVATRO_CC_Core_46_ProcessExited
            Case 47 : AddHandler New_Process.Exited, AddressOf TORVATRO_CC_Core_47_ProcessExited
            Case 48 : AddHandler New_Process.Exited, AddressOf TORVATRO_CC_Core_48_ProcessExited
            Case 49 : AddHandler New_Process.Exited, AddressOf TORVATRO_CC_Core_49_ProcessExited
            Case 50 : AddHandler New_Process.Exited, AddressOf TORVATRO_CC_Core_50_ProcessExited
            Case 51 : AddHandler New_Process.Exited, AddressOf TORVATRO_CC_Core_51_ProcessExited
            Case 52 : AddHandler New_Process.Exited, AddressOf TORVATRO_CC_Core_52_ProcessExited
            Case 53 : AddHandler New_Process.Exited, AddressOf TORVATRO_CC_Core_53_ProcessExited
            Case 54 : AddHandler New_Process.Exited, AddressOf TORVATRO_CC_Core_54_ProcessExited
            Case 55 : AddHandler New_Process.Exited, AddressOf TORVATRO_CC_Core_55_ProcessExited
            Case 56 : AddHandler New_Process.Exited, AddressOf TORVATRO_CC_Core_56_ProcessExited
            Case 57 : AddHandler New_Process.Exited, AddressOf TORVATRO_CC_Core_57_ProcessExited
            Case 58 : AddHandler New_Process.Exited, AddressOf TORVATRO_CC_Core_58_ProcessExited
            Case 59 : AddHandler New_Process.Exited, AddressOf TORVATRO_CC_Core_59_ProcessExited
            Case 60 : AddHandler New_Process.Exited, AddressOf TORVATRO_CC_Core_60_ProcessExited
            Case 61 : AddHandler New_Process.Exited, AddressOf TORVATRO_CC_Core_61_ProcessExited
            Case 62 : AddHandler New_Process.Exited, AddressOf TORVATRO_CC_Core_62_ProcessExited
            Case 63 : AddHandler New_Process.Exited, AddressOf TORVATRO_CC_Core_63_ProcessExited
            Case 64 : AddHandler New_Process.Exited, AddressOf TORVATRO_CC_Core_64_ProcessExited
        End Select

        ' The running flag is set before Start, so it is already raised when the process begins,
        ' and the Else branch of Computation___Start_New_Task sees this slot as busy.
        PARA_CoreID_IsRunning(core_ID) = True
        ' Start returns without waiting for the process to finish; completion is reported only
        ' through the Exited handler attached above.
        New_Process.Start()

    End Sub

End Class

Imports System.IO

Partial Public Class HR_EBSD
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Progress of the parallel analysis from the cores' progress files (prg_core in each Core_n
    ''' folder, written by the calculators): tasks a core has finished count 100%, its current task
    ''' the share of its points treated. Gives the percentage of each task, the number of tasks
    ''' completed, the total percentage of points and the mean speed (points per second of
    ''' computation). A progress file being rewritten is skipped until the next update.
    ''' </summary>
    Private Sub Computation___Update_Progress_GV(ByRef err As Boolean)
        err = True
        Try
            If PARA_PRG_AllTasks_Prct Is Nothing OrElse PARA_PRG_AllTasks_Prct.Length < PARA_Tasks_Nb + 1 Then ReDim Preserve PARA_PRG_AllTasks_Prct(PARA_Tasks_Nb)
            Dim pts_traites As Long = 0
            For core_id As Integer = 1 To TAB_Sol_PC_NbCoresUsed
                Dim fichier As String = Path_Folder_PARA & "Core_" & core_id.ToString & "\" & Fich_Core_PRG_sans_ext & Fich_Core_PRG_Ext
                If Not File.Exists(fichier) Then Continue For
                Dim task_ID, task_pts, task_size, prev_pts, prev_nb As Integer
                Dim prev_IDs As New List(Of Integer)
                Dim err_lecture As Boolean
                HR_EBSD___Read_PRG_Core(fichier, err_lecture, task_ID, task_pts, task_size, prev_pts, prev_nb, prev_IDs)
                If err_lecture Then Continue For
                pts_traites += prev_pts
                For Each t In prev_IDs
                    If t >= 1 AndAlso t <= PARA_Tasks_Nb Then PARA_PRG_AllTasks_Prct(t) = 100
                Next
                If task_ID >= 1 AndAlso task_ID <= PARA_Tasks_Nb Then
                    pts_traites += task_pts
                    If task_size > 0 Then PARA_PRG_AllTasks_Prct(task_ID) = Math.Max(0.1F, CSng(100.0 * task_pts / task_size))
                End If
            Next
            PARA_PRG_NbTasksCompleted = 0
            For k As Integer = 1 To PARA_Tasks_Nb
                If PARA_PRG_AllTasks_Prct(k) >= 100 Then PARA_PRG_NbTasksCompleted += 1
            Next
            PARA_PRG_Total_Prct = If(PARA_NbPts_To_Analyze > 0, CSng(Math.Min(100.0, 100.0 * pts_traites / PARA_NbPts_To_Analyze)), 0.0F)
            Dim secondes As Double = TAB_Sol_Cmp_Time(0) * 86400.0 + TAB_Sol_Cmp_Time(1) * 3600.0 + TAB_Sol_Cmp_Time(2) * 60.0 + TAB_Sol_Cmp_Time(3)
            PARA_PRG_Avrg_Speed = If(secondes > 0, CSng(pts_traites / secondes), 0.0F)
            err = False
        Catch ex As Exception
            err = True
        End Try
    End Sub

    ''' <summary>
    ''' Gathers the cores' result and DIC files (RESU_core, DICM_core of each Core_n folder) into
    ''' the analysis' results and dic_measures files. Every core writes the whole map layout, with
    ''' zeros where it has not analysed: each byte is taken from the first core file that has a
    ''' non-zero value there, so the header (the same in all) and each core's points come through.
    ''' The files are copied to the Merge folder first, as the calculators may still be writing.
    ''' </summary>
    Private Sub Computation___Merge_Core_RESU_and_DICM_Files(ByRef err As Boolean)
        err = True
        Try
            Directory.CreateDirectory(Path_Folder_PARA_Merge)
            Fusionne_Fichiers_Cores(Fich_Core_RESU_sans_ext & Fich_Core_RESU_Ext, Path_Folder_HREMtmp & Fich_RESU)
            Fusionne_Fichiers_Cores(Fich_Core_DICM_sans_ext & Fich_Core_DICM_Ext, Path_Folder_HREMtmp & Fich_DICM)
            err = False
        Catch ex As Exception
            err = True
        End Try
    End Sub

    Private Sub Fusionne_Fichiers_Cores(ByVal nom_fichier_core As String, ByVal fichier_sortie As String)
        Dim fusion() As Byte = Nothing
        For core_id As Integer = 1 To TAB_Sol_PC_NbCoresUsed
            Dim source As String = Path_Folder_PARA & "Core_" & core_id.ToString & "\" & nom_fichier_core
            If Not File.Exists(source) Then Continue For
            Dim copie As String = Path_Folder_PARA_Merge & "Core_" & core_id.ToString & "_" & nom_fichier_core
            File.Copy(source, copie, True)
            Dim octets() As Byte = File.ReadAllBytes(copie)
            If fusion Is Nothing Then
                fusion = octets
            Else
                If octets.Length > fusion.Length Then ReDim Preserve fusion(octets.Length - 1)
                For i As Integer = 0 To octets.Length - 1
                    If fusion(i) = 0 Then fusion(i) = octets(i)
                Next
            End If
        Next
        If fusion IsNot Nothing Then File.WriteAllBytes(fichier_sortie, fusion)
    End Sub

    ''' <summary>
    ''' Runs when the last core has finished (on its own thread): the clock and the live update
    ''' stop, the core files are merged, the progress and computation time are written, the saved
    ''' analysis file is zipped again with its results, then the window shows them as its refresh
    ''' button does.
    ''' </summary>
    Private Sub Computation___Ends_Analysis()
        PARA_Watch.Stop()
        PARA_IsRunning = False
        Dim err As Boolean
        Computation___Merge_Core_RESU_and_DICM_Files(err)
        If err Then MsgBox___Fail_OK("An error occured while merging RESU and/or DICM files, please contact support.") : Exit Sub
        Computation___Update_Progress_GV(err)
        HR_EBSD___Write_TIME(Path_Folder_HREMtmp & Fich_TIME, TAB_Sol_Cmp_Time)
        Try
            If File.Exists(SavedHREM_Info.fullpath) Then File.Delete(SavedHREM_Info.fullpath)
            System.IO.Compression.ZipFile.CreateFromDirectory(Path_Folder_HREMtmp, SavedHREM_Info.fullpath)
        Catch ex As Exception
            MsgBox___Fail_OK("The analysis file could not be saved with its results.")
        End Try
        Me.Invoke(New Action(Sub()
                                 TAB_Sol___Update_GUI___Computation()
                                 Btn_TAB_Sol_Cmp_Refresh_Click(Btn_TAB_Sol_Cmp_Refresh, EventArgs.Empty)
                             End Sub))
    End Sub

End Class

' Gives each calculator core 1 to 55 its exit handler and holds the shared steps that requeue,
' stop and kill the cores. An exited core's handler closes its Process and clears its
' PARA_CoreID_IsRunning slot. Unless PARA_IsAborting is set, it passes the ID to
' TORVATRO_CC_Core___Wait_in_Queue_and_Restart, which adds it under a lock to PARA_CoreID_Queue
' and calls Computation___Start_New_Task. Computation___Abort sets PARA_IsAborting before calling
' Computation___Try_Killing_all_TORVATRO_CC, so kills do not trigger restarts, then empties the
' queue, stops PARA_Watch and clears PARA_IsRunning. The kill routine finds calculators by
' per-core process name and finally marks every slot free.
Partial Public Class HR_EBSD
    Inherits System.Windows.Forms.Form

    ' Exit handlers of the calculator cores 1 to 55, the same as those of cores 56 to 64
    ' (HR_EBSD.CoreExitAndTimeSum.vb): the core is marked free and, unless the run is being aborted, queued
    ' again for the next task.
    Friend Sub TORVATRO_CC_Core_01_ProcessExited(sender As Object, e As EventArgs)
        ' PARA_ID indexes PARA_CoreID_IsRunning directly, with no offset, so the array must reach
        ' at least index 64 for all handlers to work. Index 0 is never written by a handler.
        Dim PARA_ID As Integer = 1
        ' Close releases the Process object, so exit details such as ExitCode can no longer be
        ' read from sender after this line and would have to be read before it. The cast throws if
        ' the handler is attached to an event whose sender is not a Process.
        CType(sender, Process).Close()
        PARA_CoreID_IsRunning(PARA_ID) = False
        If PARA_IsAborting = False Then
            ' If the Process has no SynchronizingObject, .NET raises Exited on a thread-pool
            ' thread, so handlers of different cores can run at the same time. The restart call
            ' serializes them with a lock on PARA_CoreID_Queue.
            TORVATRO_CC_Core___Wait_in_Queue_and_Restart(PARA_ID)
        End If
    End Sub
    ''' <summary>
    ''' Handlers for cores 1 to 9 carry a zero-padded number in their names. The process name
    ''' searched in Computation___Try_Killing_all_TORVATRO_CC uses the plain number instead, for
    ''' example _Core_2 for this core.
    ''' </summary>
    Friend Sub TORVATRO_CC_Core_02_ProcessExited(sender As Object, e As EventArgs)
        Dim PARA_ID As Integer = 2
        CType(sender, Process).Close()
        PARA_CoreID_IsRunning(PARA_ID) = False
        If PARA_IsAborting = False Then
            TORVATRO_CC_Core___Wait_in_Queue_and_Restart(PARA_ID)
        End If
    End Sub
    ''' <summary>
    ''' Exited is only raised when EnableRaisingEvents is True on the Process, so each handler runs
    ''' only if it was attached with that set for the process started for this same core.
    ''' </summary>
    Friend Sub TORVATRO_CC_Core_03_ProcessExited(sender As Object, e As EventArgs)
        Dim PARA_ID As Integer = 3
        CType(sender, Process).Close()
        PARA_CoreID_IsRunning(PARA_ID) = False
        If PARA_IsAborting = False Then
            TORVATRO_CC_Core___Wait_in_Queue_and_Restart(PARA_ID)
        End If
    End Sub
    Friend Sub TORVATRO_CC_Core_04_ProcessExited(sender As Object, e As EventArgs)
        Dim PARA_ID As Integer = 4
        CType(sender, Process).Close()
        PARA_CoreID_IsRunning(PARA_ID) = False
        ' The handler does not look at how the calculator ended, so a core whose process failed is
        ' requeued exactly like one that finished its task.
        If PARA_IsAborting = False Then
            TORVATRO_CC_Core___Wait_in_Queue_and_Restart(PARA_ID)
        End If
    End Sub
    Friend Sub TORVATRO_CC_Core_05_ProcessExited(sender As Object, e As EventArgs)
        Dim PARA_ID As Integer = 5
        CType(sender, Process).Close()
        PARA_CoreID_IsRunning(PARA_ID) = False
        If PARA_IsAborting = False Then
            TORVATRO_CC_Core___Wait_in_Queue_and_Restart(PARA_ID)
        End If
    End Sub
    Friend Sub TORVATRO_CC_Core_06_ProcessExited(sender As Object, e As EventArgs)
        Dim PARA_ID As Integer = 6
        CType(sender, Process).Close()
        PARA_CoreID_IsRunning(PARA_ID) = False
        If PARA_IsAborting = False Then
            TORVATRO_CC_Core___Wait_in_Queue_and_Restart(PARA_ID)
        End If
    End Sub
    Friend Sub TORVATRO_CC_Core_07_ProcessExited(sender As Object, e As EventArgs)
        Dim PARA_ID As Integer = 7
        CType(sender, Process).Close()
        PARA_CoreID_IsRunning(PARA_ID) = False
        If PARA_IsAborting = False Then
            TORVATRO_CC_Core___Wait_in_Queue_and_Restart(PARA_ID)
        End If
    End Sub
    Friend Sub TORVATRO_CC_Core_08_ProcessExited(sender As Object, e As EventArgs)
        Dim PARA_ID As Integer = 8
        CType(sender, Process).Close()
        PARA_CoreID_IsRunning(PARA_ID) = False
        If PARA_IsAborting = False Then
            TORVATRO_CC_Core___Wait_in_Queue_and_Restart(PARA_ID)
        End If
    End Sub
    Friend Sub TORVATRO_CC_Core_09_ProcessExited(sender As Object, e As EventArgs)
        Dim PARA_ID As Integer = 9
        CType(sender, Process).Close()
        PARA_CoreID_IsRunning(PARA_ID) = False
        If PARA_IsAborting = False Then
            TORVATRO_CC_Core___Wait_in_Queue_and_Restart(PARA_ID)
        End If
    End Sub
    Friend Sub TORVATRO_CC_Core_10_ProcessExited(sender As Object, e As EventArgs)
        Dim PARA_ID As Integer = 10
        CType(sender, Process).Close()
        PARA_CoreID_IsRunning(PARA_ID) = False
        If PARA_IsAborting = False Then
            TORVATRO_CC_Core___Wait_in_Queue_and_Restart(PARA_ID)
        End If
    End Sub
    Friend Sub TORVATRO_CC_Core_11_ProcessExited(sender As Object, e As EventArgs)
        Dim PARA_ID As Integer = 11
        CType(sender, Process).Close()
        PARA_CoreID_IsRunning(PARA_ID) = False
        If PARA_IsAborting = False Then
            TORVATRO_CC_Core___Wait_in_Queue_and_Restart(PARA_ID)
        End If
    End Sub
    Friend Sub TORVATRO_CC_Core_12_ProcessExited(sender As Object, e As EventArgs)
        Dim PARA_ID As Integer = 12
        CType(sender, Process).Close()
        PARA_CoreID_IsRunning(PARA_ID) = False
        If PARA_IsAborting = False Then
            TORVATRO_CC_Core___Wait_in_Queue_and_Restart(PARA_ID)
        End If
    End Sub
    Friend Sub TORVATRO_CC_Core_13_ProcessExited(sender As Object, e As EventArgs)
        Dim PARA_ID As Integer = 13
        CType(sender, Process).Close()
        PARA_CoreID_IsRunning(PARA_ID) = False
        If PARA_IsAborting = False Then
            TORVATRO_CC_Core___Wait_in_Queue_and_Restart(PARA_ID)
        End If
    End Sub
    Friend Sub TORVATRO_CC_Core_14_ProcessExited(sender As Object, e As EventArgs)
        Dim PARA_ID As Integer = 14
        CType(sender, Process).Close()
        PARA_CoreID_IsRunning(PARA_ID) = False
        If PARA_IsAborting = False Then
            TORVATRO_CC_Core___Wait_in_Queue_and_Restart(PARA_ID)
        End If
    End Sub
    Friend Sub TORVATRO_CC_Core_15_ProcessExited(sender As Object, e As EventArgs)
        Dim PARA_ID As Integer = 15
        CType(sender, Process).Close()
        PARA_CoreID_IsRunning(PARA_ID) = False
        If PARA_IsAborting = False Then
            TORVATRO_CC_Core___Wait_in_Queue_and_Restart(PARA_ID)
        End If
    End Sub
    Friend Sub TORVATRO_CC_Core_16_ProcessExited(sender As Object, e As EventArgs)
        Dim PARA_ID As Integer = 16
        CType(sender, Process).Close()
        PARA_CoreID_IsRunning(PARA_ID) = False
        If PARA_IsAborting = False Then
            TORVATRO_CC_Core___Wait_in_Queue_and_Restart(PARA_ID)
        End If
    End Sub
    Friend Sub TORVATRO_CC_Core_17_ProcessExited(sender As Object, e As EventArgs)
        ' Because the ID is a constant, sender is used only to close the process, and the core is
        ' never identified from the Process itself.
        Dim PARA_ID As Integer = 17
        CType(sender, Process).Close()
        PARA_CoreID_IsRunning(PARA_ID) = False
        If PARA_IsAborting = False Then
            TORVATRO_CC_Core___Wait_in_Queue_and_Restart(PARA_ID)
        End If
    End Sub
    Friend Sub TORVATRO_CC_Core_18_ProcessExited(sender As Object, e As EventArgs)
        Dim PARA_ID As Integer = 18
        CType(sender, Process).Close()
        PARA_CoreID_IsRunning(PARA_ID) = False
        If PARA_IsAborting = False Then
            TORVATRO_CC_Core___Wait_in_Queue_and_Restart(PARA_ID)
        End If
    End Sub
    Friend Sub TORVATRO_CC_Core_19_ProcessExited(sender As Object, e As EventArgs)
        Dim PARA_ID As Integer = 19
        CType(sender, Process).Close()
        PARA_CoreID_IsRunning(PARA_ID) = False
        If PARA_IsAborting = False Then
            TORVATRO_CC_Core___Wait_in_Queue_and_Restart(PARA_ID)
        End If
    End Sub
    Friend Sub TORVATRO_CC_Core_20_ProcessExited(sender As Object, e As EventArgs)
        Dim PARA_ID As Integer = 20
        CType(sender, Process).Close()
        PARA_CoreID_IsRunning(PARA_ID) = False
        If PARA_IsAborting = False Then
            TORVATRO_CC_Core___Wait_in_Queue_and_Restart(PARA_ID)
        End If
    End Sub
    Friend Sub TORVATRO_CC_Core_21_ProcessExited(sender As Object, e As EventArgs)
        Dim PARA_ID As Integer = 21
        CType(sender, Process).Close()
        PARA_CoreID_IsRunning(PARA_ID) = False
        If PARA_IsAborting = False Then
            TORVATRO_CC_Core___Wait_in_Queue_and_Restart(PARA_ID)
        End If
    End Sub
    Friend Sub TORVATRO_CC_Core_22_ProcessExited(sender As Object, e As EventArgs)
        Dim PARA_ID As Integer = 22
        CType(sender, Process).Close()
        PARA_CoreID_IsRunning(PARA_ID) = False
        If PARA_IsAborting = False Then
            TORVATRO_CC_Core___Wait_in_Queue_and_Restart(PARA_ID)
        End If
    End Sub
    Friend Sub TORVATRO_CC_Core_23_ProcessExited(sender As Object, e As EventArgs)
        Dim PARA_ID As Integer = 23
        CType(sender, Process).Close()
        PARA_CoreID_IsRunning(PARA_ID) = False
        If PARA_IsAborting = False Then
            TORVATRO_CC_Core___Wait_in_Queue_and_Restart(PARA_ID)
        End If
    End Sub
    Friend Sub TORVATRO_CC_Core_24_ProcessExited(sender As Object, e As EventArgs)
        Dim PARA_ID As Integer = 24
        CType(sender, Process).Close()
        PARA_CoreID_IsRunning(PARA_ID) = False
        If PARA_IsAborting = False Then
            TORVATRO_CC_Core___Wait_in_Queue_and_Restart(PARA_ID)
        End If
    End Sub
    Friend Sub TORVATRO_CC_Core_25_ProcessExited(sender As Object, e As EventArgs)
        Dim PARA_ID As Integer = 25
        CType(sender, Process).Close()
        PARA_CoreID_IsRunning(PARA_ID) = False
        If PARA_IsAborting = False Then
            TORVATRO_CC_Core___Wait_in_Queue_and_Restart(PARA_ID)
        End If
    End Sub
    Friend Sub TORVATRO_CC_Core_26_ProcessExited(sender As Object, e As EventArgs)
        Dim PARA_ID As Integer = 26
        CType(sender, Process).Close()
        PARA_CoreID_IsRunning(PARA_ID) = False
        If PARA_IsAborting = False Then
            TORVATRO_CC_Core___Wait_in_Queue_and_Restart(PARA_ID)
        End If
    End Sub
    Friend Sub TORVATRO_CC_Core_27_ProcessExited(sender As Object, e As EventArgs)
        Dim PARA_ID As Integer = 27
        CType(sender, Process).Close()
        PARA_CoreID_IsRunning(PARA_ID) = False
        If PARA_IsAborting = False Then
            TORVATRO_CC_Core___Wait_in_Queue_and_Restart(PARA_ID)
        End If
    End Sub
    Friend Sub TORVATRO_CC_Core_28_ProcessExited(sender As Object, e As EventArgs)
        Dim PARA_ID As Integer = 28
        CType(sender, Process).Close()
        PARA_CoreID_IsRunning(PARA_ID) = False
        If PARA_IsAborting = False Then
            TORVATRO_CC_Core___Wait_in_Queue_and_Restart(PARA_ID)
        End If
    End Sub
    Friend Sub TORVATRO_CC_Core_29_ProcessExited(sender As Object, e As EventArgs)
        Dim PARA_ID As Integer = 29
        CType(sender, Process).Close()
        ' Computation___Try_Killing_all_TORVATRO_CC also sets this flag to False for every slot,
        ' so after an abort this write finds it already cleared.
        PARA_CoreID_IsRunning(PARA_ID) = False
        If PARA_IsAborting = False Then
            TORVATRO_CC_Core___Wait_in_Queue_and_Restart(PARA_ID)
        End If
    End Sub
    Friend Sub TORVATRO_CC_Core_30_ProcessExited(sender As Object, e As EventArgs)
        Dim PARA_ID As Integer = 30
        CType(sender, Process).Close()
        PARA_CoreID_IsRunning(PARA_ID) = False
        If PARA_IsAborting = False Then
            TORVATRO_CC_Core___Wait_in_Queue_and_Restart(PARA_ID)
        End If
    End Sub
    Friend Sub TORVATRO_CC_Core_31_ProcessExited(sender As Object, e As EventArgs)
        Dim PARA_ID As Integer = 31
        CType(sender, Process).Close()
        PARA_CoreID_IsRunning(PARA_ID) = False
        If PARA_IsAborting = False Then
            TORVATRO_CC_Core___Wait_in_Queue_and_Restart(PARA_ID)
        End If
    End Sub
    Friend Sub TORVATRO_CC_Core_32_ProcessExited(sender As Object, e As EventArgs)
        Dim PARA_ID As Integer = 32
        CType(sender, Process).Close()
        PARA_CoreID_IsRunning(PARA_ID) = False
        If PARA_IsAborting = False Then
            TORVATRO_CC_Core___Wait_in_Queue_and_Restart(PARA_ID)
        End If
    End Sub
    Friend Sub TORVATRO_CC_Core_33_ProcessExited(sender As Object, e As EventArgs)
        Dim PARA_ID As Integer = 33
        CType(sender, Process).Close()
        PARA_CoreID_IsRunning(PARA_ID) = False
        If PARA_IsAborting = False Then
            TORVATRO_CC_Core___Wait_in_Queue_and_Restart(PARA_ID)
        End If
    End Sub
    Friend Sub TORVATRO_CC_Core_34_ProcessExited(sender As Object, e As EventArgs)
        Dim PARA_ID As Integer = 34
        CType(sender, Process).Close()
        PARA_CoreID_IsRunning(PARA_ID) = False
        If PARA_IsAborting = False Then
            TORVATRO_CC_Core___Wait_in_Queue_and_Restart(PARA_ID)
        End If
    End Sub
    Friend Sub TORVATRO_CC_Core_35_ProcessExited(sender As Object, e As EventArgs)
        Dim PARA_ID As Integer = 35
        CType(sender, Process).Close()
        PARA_CoreID_IsRunning(PARA_ID) = False
        If PARA_IsAborting = False Then
            TORVATRO_CC_Core___Wait_in_Queue_and_Restart(PARA_ID)
        End If
    End Sub
    Friend Sub TORVATRO_CC_Core_36_ProcessExited(sender As Object, e As EventArgs)
        Dim PARA_ID As Integer = 36
        CType(sender, Process).Close()
        PARA_CoreID_IsRunning(PARA_ID) = False
        If PARA_IsAborting = False Then
            TORVATRO_CC_Core___Wait_in_Queue_and_Restart(PARA_ID)
        End If
    End Sub
    Friend Sub TORVATRO_CC_Core_37_ProcessExited(sender As Object, e As EventArgs)
        Dim PARA_ID As Integer = 37
        CType(sender, Process).Close()
        PARA_CoreID_IsRunning(PARA_ID) = False
        If PARA_IsAborting = False Then
            TORVATRO_CC_Core___Wait_in_Queue_and_Restart(PARA_ID)
        End If
    End Sub
    Friend Sub TORVATRO_CC_Core_38_ProcessExited(sender As Object, e As EventArgs)
        Dim PARA_ID As Integer = 38
        CType(sender, Process).Close()
        PARA_CoreID_IsRunning(PARA_ID) = False
        If PARA_IsAborting = False Then
            TORVATRO_CC_Core___Wait_in_Queue_and_Restart(PARA_ID)
        End If
    End Sub
    Friend Sub TORVATRO_CC_Core_39_ProcessExited(sender As Object, e As EventArgs)
        Dim PARA_ID As Integer = 39
        CType(sender, Process).Close()
        PARA_CoreID_IsRunning(PARA_ID) = False
        If PARA_IsAborting = False Then
            TORVATRO_CC_Core___Wait_in_Queue_and_Restart(PARA_ID)
        End If
    End Sub
    Friend Sub TORVATRO_CC_Core_40_ProcessExited(sender As Object, e As EventArgs)
        Dim PARA_ID As Integer = 40
        CType(sender, Process).Close()
        PARA_CoreID_IsRunning(PARA_ID) = False
        If PARA_IsAborting = False Then
            TORVATRO_CC_Core___Wait_in_Queue_and_Restart(PARA_ID)
        End If
    End Sub
    Friend Sub TORVATRO_CC_Core_41_ProcessExited(sender As Object, e As EventArgs)
        ' Core 41 reads and writes element 41 of PARA_CoreID_IsRunning, as every handler uses its
        ' own number as the index.
        Dim PARA_ID As Integer = 41
        CType(sender, Process).Close()
        PARA_CoreID_IsRunning(PARA_ID) = False
        If PARA_IsAborting = False Then
            TORVATRO_CC_Core___Wait_in_Queue_and_Restart(PARA_ID)
        End If
    End Sub
    Friend Sub TORVATRO_CC_Core_42_ProcessExited(sender As Object, e As EventArgs)
        Dim PARA_ID As Integer = 42
        CType(sender, Process).Close()
        PARA_CoreID_IsRunning(PARA_ID) = False
        If PARA_IsAborting = False Then
            TORVATRO_CC_Core___Wait_in_Queue_and_Restart(PARA_ID)
        End If
    End Sub
    Friend Sub TORVATRO_CC_Core_43_ProcessExited(sender As Object, e As EventArgs)
        Dim PARA_ID As Integer = 43
        CType(sender, Process).Close()
        PARA_CoreID_IsRunning(PARA_ID) = False
        If PARA_IsAborting = False Then
            TORVATRO_CC_Core___Wait_in_Queue_and_Restart(PARA_ID)
        End If
    End Sub
    Friend Sub TORVATRO_CC_Core_44_ProcessExited(sender As Object, e As EventArgs)
        Dim PARA_ID As Integer = 44
        CType(sender, Process).Close()
        PARA_CoreID_IsRunning(PARA_ID) = False
        If PARA_IsAborting = False Then
            TORVATRO_CC_Core___Wait_in_Queue_and_Restart(PARA_ID)
        End If
    End Sub
    Friend Sub TORVATRO_CC_Core_45_ProcessExited(sender As Object, e As EventArgs)
        Dim PARA_ID As Integer = 45
        CType(sender, Process).Close()
        PARA_CoreID_IsRunning(PARA_ID) = False
        If PARA_IsAborting = False Then
            TORVATRO_CC_Core___Wait_in_Queue_and_Restart(PARA_ID)
        End If
    End Sub
    Friend Sub TORVATRO_CC_Core_46_ProcessExited(sender As Object, e As EventArgs)
        Dim PARA_ID As Integer = 46
        CType(sender, Process).Close()
        PARA_CoreID_IsRunning(PARA_ID) = False
        If PARA_IsAborting = False Then
            TORVATRO_CC_Core___Wait_in_Queue_and_Restart(PARA_ID)
        End If
    End Sub
    Friend Sub TORVATRO_CC_Core_47_ProcessExited(sender As Object, e As EventArgs)
        Dim PARA_ID As Integer = 47
        CType(sender, Process).Close()
        PARA_CoreID_IsRunning(PARA_ID) = False
        If PARA_IsAborting = False Then
            TORVATRO_CC_Core___Wait_in_Queue_and_Restart(PARA_ID)
        End If
    End Sub
    Friend Sub TORVATRO_CC_Core_48_ProcessExited(sender As Object, e As EventArgs)
        Dim PARA_ID As Integer = 48
        CType(sender, Process).Close()
        PARA_CoreID_IsRunning(PARA_ID) = False
        If PARA_IsAborting = False Then
            TORVATRO_CC_Core___Wait_in_Queue_and_Restart(PARA_ID)
        End If
    End Sub
    Friend Sub TORVATRO_CC_Core_49_ProcessExited(sender As Object, e As EventArgs)
        Dim PARA_ID As Integer = 49
        CType(sender, Process).Close()
        PARA_CoreID_IsRunning(PARA_ID) = False
        If PARA_IsAborting = False Then
            TORVATRO_CC_Core___Wait_in_Queue_and_Restart(PARA_ID)
        End If
    End Sub
    Friend Sub TORVATRO_CC_Core_50_ProcessExited(sender As Object, e As EventArgs)
        Dim PARA_ID As Integer = 50
        CType(sender, Process).Close()
        PARA_CoreID_IsRunning(PARA_ID) = False
        If PARA_IsAborting = False Then
            TORVATRO_CC_Core___Wait_in_Queue_and_Restart(PARA_ID)
        End If
    End Sub
    Friend Sub TORVATRO_CC_Core_51_ProcessExited(sender As Object, e As EventArgs)
        Dim PARA_ID As Integer = 51
        CType(sender, Process).Close()
        PARA_CoreID_IsRunning(PARA_ID) = False
        ' A core that exits while PARA_IsAborting is True is left neither queued nor flagged
        ' running.
        If PARA_IsAborting = False Then
            TORVATRO_CC_Core___Wait_in_Queue_and_Restart(PARA_ID)
        End If
    End Sub
    Friend Sub TORVATRO_CC_Core_52_ProcessExited(sender As Object, e As EventArgs)
        Dim PARA_ID As Integer = 52
        CType(sender, Process).Close()
        PARA_CoreID_IsRunning(PARA_ID) = False
        If PARA_IsAborting = False Then
            TORVATRO_CC_Core___Wait_in_Queue_and_Restart(PARA_ID)
        End If
    End Sub
    Friend Sub TORVATRO_CC_Core_53_ProcessExited(sender As Object, e As EventArgs)
        Dim PARA_ID As Integer = 53
        CType(sender, Process).Close()
        PARA_CoreID_IsRunning(PARA_ID) = False
        If PARA_IsAborting = False Then
            TORVATRO_CC_Core___Wait_in_Queue_and_Restart(PARA_ID)
        End If
    End Sub
    Friend Sub TORVATRO_CC_Core_54_ProcessExited(sender As Object, e As EventArgs)
        Dim PARA_ID As Integer = 54
        CType(sender, Process).Close()
        PARA_CoreID_IsRunning(PARA_ID) = False
        If PARA_IsAborting = False Then
            TORVATRO_CC_Core___Wait_in_Queue_and_Restart(PARA_ID)
        End If
    End Sub
    Friend Sub TORVATRO_CC_Core_55_ProcessExited(sender As Object, e As EventArgs)
        Dim PARA_ID As Integer = 55
        CType(sender, Process).Close()
        PARA_CoreID_IsRunning(PARA_ID) = False
        If PARA_IsAborting = False Then
            TORVATRO_CC_Core___Wait_in_Queue_and_Restart(PARA_ID)
        End If
    End Sub

    ''' <summary>
    ''' Puts a core that has just finished back in the waiting queue and gives it the next task
    ''' (or, with no task left, lets Computation___Start_New_Task close the analysis).
    ''' </summary>
    Private Sub TORVATRO_CC_Core___Wait_in_Queue_and_Restart(ByVal core_id As Integer)
        ' Locking on the queue object serializes exit handlers that run at once, so one core's
        ' Contains/Add pair and task dispatch complete before another core touches the queue.
        SyncLock PARA_CoreID_Queue
            ' The Contains check keeps each core ID in the queue at most once, for example when
            ' the ID is already waiting as its exit is handled.
            If Not PARA_CoreID_Queue.Contains(core_id) Then PARA_CoreID_Queue.Add(core_id)
            ' Computation___Start_New_Task runs while the lock is held. A further SyncLock on
            ' PARA_CoreID_Queue made on the same thread inside it re-enters without blocking,
            ' while other threads wait until it returns.
            Computation___Start_New_Task(core_id)
        End SyncLock
    End Sub

    ''' <summary>
    ''' Stops the running analysis: no core is restarted any more, every calculator is killed and
    ''' the clock stopped.
    ''' </summary>
    Private Sub Computation___Abort()
        ' Setting the flag first means that the Exited events raised by the kills below free their
        ' slots but do not requeue their cores.
        PARA_IsAborting = True
        ' TAB_Sol_PC_NbCoresTot bounds the core numbers searched, so calculators with higher
        ' numbers are not killed here.
        Computation___Try_Killing_all_TORVATRO_CC(TAB_Sol_PC_NbCoresTot)
        ' Clearing the queue after the kills removes any IDs still waiting, so none of them is
        ' picked for a new task.
        PARA_CoreID_Queue.Clear()
        PARA_Watch.Stop()
        ' PARA_IsRunning is cleared last, after the kills and the queue clearing have finished.
        PARA_IsRunning = False
    End Sub

    ''' <summary>
    ''' Kills the calculators of cores 1 to nb_cores still running (each runs its own copy of the
    ''' executable, named with "_Core_" and its number).
    ''' </summary>
    Private Sub Computation___Try_Killing_all_TORVATRO_CC(ByVal nb_cores As Integer)
        ' Without a known executable name there is nothing to search for, and the sub returns
        ' before the running flags below are reset.
        If ATEXCCexe_Info.filename_sans_ext Is Nothing Then Exit Sub
        ' Core numbers run from 1 to nb_cores. A count of zero or less skips the loop and leaves
        ' only the flag reset.
        For i = 1 To nb_cores
            ' GetProcessesByName matches the process name without path or extension, for example
            ' filename_sans_ext & "_Core_3" for i = 3, with no zero padding. It returns an empty
            ' array when no such process runs and may return several processes.
            For Each p As Process In Process.GetProcessesByName(ATEXCCexe_Info.filename_sans_ext & "_Core_" & i.ToString)
                Try
                    ' Kill can throw if the process exits between listing and killing, or if
                    ' access is denied. The empty Catch ignores this and moves on to the next
                    ' process.
                    p.Kill()
                    ' WaitForExit(2000) blocks for at most two seconds per process, so many stuck
                    ' calculators can make this sub take that long for each one.
                    p.WaitForExit(2000)
                Catch ex As Exception
                End Try
            Next
        Next
        ' Every slot, including index 0 and any beyond nb_cores, is marked not running, whether or
        ' not a matching process was found.
        If PARA_CoreID_IsRunning IsNot Nothing Then
            For i = 0 To PARA_CoreID_IsRunning.Length - 1
                PARA_CoreID_IsRunning(i) = False
            Next
        End If
    End Sub

End Class

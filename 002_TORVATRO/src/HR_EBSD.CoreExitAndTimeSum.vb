' Handles the exit of calculator cores 56 to 64 and adds two time stamps. Each exit handler closes
' the finished Process and clears the core's slot in PARA_CoreID_IsRunning. Unless PARA_IsAborting
' is set, it then passes the core ID to TORVATRO_CC_Core___Wait_in_Queue_and_Restart, which queues
' the core and starts its next task. Computation___Sum_Time adds two four-part arrays from the
' lowest part up, carrying one into the next part whenever a part reaches 60, and never wraps the
' hours.
Imports Accord.Math
Imports Accord.Statistics
Imports Accord.Math.Optimization
Imports Accord.Math.Geometry
Imports Accord.MachineLearning
Imports Flee.PublicTypes
Imports System.CodeDom.Compiler
Imports Accord.IO
Imports Accord.Imaging.Filters
Imports Accord.Point

Partial Public Class HR_EBSD
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Exit handler for worker 56. The handlers for 57 to 64 differ only in the ID. The slot is
    ''' marked free before requeueing, so the restart finds it available.
    ''' </summary>
    Friend Sub TORVATRO_CC_Core_56_ProcessExited(sender As Object, e As EventArgs)
        ' The literal must equal the core number in the handler's name, since it is both the index
        ' into PARA_CoreID_IsRunning and the ID queued for restart.
        Dim PARA_ID As Integer = 56
        ' Releases the resources held by the exited process object.
        CType(sender, Process).Close()
        PARA_CoreID_IsRunning(PARA_ID) = False
        ' When PARA_IsAborting is set, the core stays out of the queue, and Computation___Abort
        ' also clears the queue, so no later task is given to it.
        If PARA_IsAborting = False Then
            TORVATRO_CC_Core___Wait_in_Queue_and_Restart(PARA_ID)
        End If
    End Sub
    Friend Sub TORVATRO_CC_Core_57_ProcessExited(sender As Object, e As EventArgs)
        Dim PARA_ID As Integer = 57
        CType(sender, Process).Close()
        PARA_CoreID_IsRunning(PARA_ID) = False
        If PARA_IsAborting = False Then
            TORVATRO_CC_Core___Wait_in_Queue_and_Restart(PARA_ID)
        End If
    End Sub
    Friend Sub TORVATRO_CC_Core_58_ProcessExited(sender As Object, e As EventArgs)
        Dim PARA_ID As Integer = 58
        CType(sender, Process).Close()
        PARA_CoreID_IsRunning(PARA_ID) = False
        If PARA_IsAborting = False Then
            TORVATRO_CC_Core___Wait_in_Queue_and_Restart(PARA_ID)
        End If
    End Sub
    Friend Sub TORVATRO_CC_Core_59_ProcessExited(sender As Object, e As EventArgs)
        Dim PARA_ID As Integer = 59
        CType(sender, Process).Close()
        PARA_CoreID_IsRunning(PARA_ID) = False
        If PARA_IsAborting = False Then
            TORVATRO_CC_Core___Wait_in_Queue_and_Restart(PARA_ID)
        End If
    End Sub
    Friend Sub TORVATRO_CC_Core_60_ProcessExited(sender As Object, e As EventArgs)
        Dim PARA_ID As Integer = 60
        CType(sender, Process).Close()
        PARA_CoreID_IsRunning(PARA_ID) = False
        If PARA_IsAborting = False Then
            TORVATRO_CC_Core___Wait_in_Queue_and_Restart(PARA_ID)
        End If
    End Sub
    Friend Sub TORVATRO_CC_Core_61_ProcessExited(sender As Object, e As EventArgs)
        Dim PARA_ID As Integer = 61
        CType(sender, Process).Close()
        PARA_CoreID_IsRunning(PARA_ID) = False
        If PARA_IsAborting = False Then
            TORVATRO_CC_Core___Wait_in_Queue_and_Restart(PARA_ID)
        End If
    End Sub
    Friend Sub TORVATRO_CC_Core_62_ProcessExited(sender As Object, e As EventArgs)
        Dim PARA_ID As Integer = 62
        CType(sender, Process).Close()
        PARA_CoreID_IsRunning(PARA_ID) = False
        If PARA_IsAborting = False Then
            TORVATRO_CC_Core___Wait_in_Queue_and_Restart(PARA_ID)
        End If
    End Sub
    Friend Sub TORVATRO_CC_Core_63_ProcessExited(sender As Object, e As EventArgs)
        Dim PARA_ID As Integer = 63
        CType(sender, Process).Close()
        PARA_CoreID_IsRunning(PARA_ID) = False
        If PARA_IsAborting = False Then
            TORVATRO_CC_Core___Wait_in_Queue_and_Restart(PARA_ID)
        End If
    End Sub
    Friend Sub TORVATRO_CC_Core_64_ProcessExited(sender As Object, e As EventArgs)
        Dim PARA_ID As Integer = 64
        CType(sender, Process).Close()
        PARA_CoreID_IsRunning(PARA_ID) = False
        If PARA_IsAborting = False Then
            TORVATRO_CC_Core___Wait_in_Queue_and_Restart(PARA_ID)
        End If
    End Sub

    ''' <summary>
    ''' Adds two time stamps laid out as hours, minutes, seconds and a fraction. Both arrays must
    ''' hold at least four elements.
    ''' </summary>
    Private Function Computation___Sum_Time(ByVal t1() As Integer, ByVal t2() As Integer) As Integer()

        ' The result is a new four-element array (indices 0 to 3), and t1 and t2 are only read.
        ' With every minute, second and fraction below 60, each pairwise sum stays below 120, so a
        ' carry of one is enough.
        Dim Harr(3) As Integer
        Dim H11 As Integer = t1(0)
        Dim M11 As Integer = t1(1)
        Dim S11 As Integer = t1(2)
        Dim MS11 As Integer = t1(3)
        Dim H12 As Integer = t2(0)
        Dim M12 As Integer = t2(1)
        Dim S12 As Integer = t2(2)
        Dim MS12 As Integer = t2(3)

        ' S21, M21 and H21 first hold t2's value plus the carry from the part below. For seconds
        ' and minutes, that value is then replaced by the wrapped total with t1's part.
        Dim H21, M21, S21, MS21 As Integer
        ' The fraction wraps at 60. For example, 40 + 30 gives 10.
        If MS11 + MS12 < 60 Then
            S21 = S12
            MS21 = MS11 + MS12
        Else
            S21 = S12 + 1
            MS21 = (MS11 + MS12) Mod 60
        End If
        Harr(3) = MS21

        ' Seconds wrap at 60. For example, 50 + 20 gives 10.
        If S11 + S21 < 60 Then
            M21 = M12
            S21 = S11 + S21
        Else
            M21 = M12 + 1
            S21 = (S11 + S21) Mod 60
        End If
        Harr(2) = S21

        If M11 + M21 < 60 Then
            H21 = H12
            M21 = M11 + M21
        Else
            ' Minutes wrap at 60 in this branch. For example, 45 + 30 gives 15.
            H21 = H12 + 1
            M21 = (M11 + M21) Mod 60
        End If
        Harr(1) = M21

        ' Hours take the incoming carry but are never wrapped, so 23 and 2 give 25.
        Harr(0) = H11 + H21

        ' For t1 = {1, 59, 59, 50} and t2 = {0, 0, 0, 20}, the fraction 70 gives 10 with a carry.
        ' Seconds 59 + 1 give 0 with a carry, and minutes 59 + 1 give 0 with a carry. Hours 1 + 1
        ' then give the result {2, 0, 0, 10}.
        Return Harr

    End Function

End Class
